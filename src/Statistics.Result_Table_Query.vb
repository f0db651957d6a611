' Turns the filter toggles and pickers on the statistics form into one condition text for the
' job-results query, while Result_Query collects the values. DataTable_Search_String reads each
' criterion in turn: date range, user, job name, barcode, station, shift and result. A criterion
' whose toggle is off, or that has nothing picked, becomes the placeholder (1=1). The parts are
' then joined with "and" and the placeholders are stripped out. Quote_Search_Value is a separate
' helper that turns a string into a quoted SQL literal.
Imports DevExpress.Utils

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the filter expression for the job results (Job_Process_Detail, docs/DATA_LAYOUT.md
    ''' 3.1), with each enabled criterion wrapped in parentheses and joined with "and"; the values
    ''' go into the query's parameters. When every criterion is off, the result is an empty string.
    ''' </summary>
    Private Function DataTable_Search_String(ByVal Query As Result_Query) As String
        Dim search_string As String = ""

        ' Each criterion's accordion element keeps its on/off toggle as its first context button.
        ' CType throws InvalidCastException if that button is not a CheckContextButton.
        Dim date_button As CheckContextButton = CType(Statistics_View_DataTable_Date_AccordionControlElement.ContextButtons(0), CheckContextButton)
        Dim user_button As CheckContextButton = CType(Statistics_View_DataTable_User_AccordionControlElement.ContextButtons(0), CheckContextButton)
        Dim job_name_button As CheckContextButton = CType(Statistics_View_DataTable_Job_Name_AccordionControlElement.ContextButtons(0), CheckContextButton)
        Dim barcode_button As CheckContextButton = CType(Statistics_View_DataTable_Barcode_AccordionControlElement.ContextButtons(0), CheckContextButton)
        Dim station_button As CheckContextButton = CType(Statistics_View_DataTable_Station_AccordionControlElement.ContextButtons(0), CheckContextButton)
        Dim work_time_button As CheckContextButton = CType(Statistics_View_DataTable_Work_Time_AccordionControlElement.ContextButtons(0), CheckContextButton)
        Dim result_button As CheckContextButton = CType(Statistics_View_DataTable_Result_AccordionControlElement.ContextButtons(0), CheckContextButton)

        Dim select_date_condition As String = ""
        Dim select_user_condition As String = ""
        Dim select_job_name_condition As String = ""
        Dim select_barcode_condition As String = ""
        Dim select_station_condition As String = ""
        Dim select_work_time_condition As String = ""
        Dim select_result_condition As String = ""

        ' These defaults cover today from 00:00:00 to 23:59:59. They stay in force when the
        ' date-type index matches no case below, for example -1 when nothing is selected.
        Dim start_time As String = Format(Now, "yyyy/MM/dd") & " 00:00:00" '起始時間
        Dim end_time As String = Format(Now, "yyyy/MM/dd") & " 23:59:59" '結束時間

        '日期
        If date_button.Checked Then
            '選擇資料類別
            Select Case Statistics_View_DataTable_Date_Type_ComboBoxEdit.SelectedIndex
                Case 0
                    '依日期(本日)
                    start_time = Format(Now, "yyyy/MM/dd") & " 00:00:00"
                    end_time = Format(Now, "yyyy/MM/dd") & " 23:59:59"
                Case 1
                    '依日期(本週)
                    Dim week_day As Integer = Weekday(Now, FirstDayOfWeek.Monday) - 1
                    Dim now_time = Now

                    start_time = Format(now_time.AddDays(0 - week_day), "yyyy/MM/dd") & " 00:00:00"
                    end_time = Format(Now, "yyyy/MM/dd") & " 23:59:59"
                Case 2
                    '依日期(本月)
                    start_time = Format(Now, "yyyy/MM") & "/01 00:00:00"
                    end_time = Format(Now, "yyyy/MM/dd") & " 23:59:59"
                Case 3
                    '依日期(本年)
                    start_time = Format(Now, "yyyy") & "/01/01 00:00:00"
                    end_time = Format(Now, "yyyy/MM/dd") & " 23:59:59"
                Case 4
                    '依日期(前七天)
                    Dim now_time = Now

                    ' Going back 6 days and counting today makes seven calendar days. Likewise -29
                    ' gives 30 days, -89 gives 90 and -364 gives 365.
                    start_time = Format(now_time.AddDays(-6), "yyyy/MM/dd") & " 00:00:00"
                    end_time = Format(Now, "yyyy/MM/dd") & " 23:59:59"
                Case 5
                    '依日期(前三十天)
                    Dim now_time = Now

                    start_time = Format(now_time.AddDays(-29), "yyyy/MM/dd") & " 00:00:00"
                    end_time = Format(Now, "yyyy/MM/dd") & " 23:59:59"
                Case 6
                    '依日期(前九十天)
                    Dim now_time = Now

                    start_time = Format(now_time.AddDays(-89), "yyyy/MM/dd") & " 00:00:00"
                    end_time = Format(Now, "yyyy/MM/dd") & " 23:59:59"
                Case 7
                    '依日期(前一年)
                    Dim now_time = Now

                    start_time = Format(now_time.AddDays(-364), "yyyy/MM/dd") & " 00:00:00"
                    end_time = Format(Now, "yyyy/MM/dd") & " 23:59:59"
                Case 8
                    '自訂日期
                    start_time = Format(Statistics_View_DataTable_Start_Date_DateEdit.DateTime, "yyyy/MM/dd") & " 00:00:00"
                    end_time = Format(Statistics_View_DataTable_End_Date_DateEdit.DateTime, "yyyy/MM/dd") & " 23:59:59"
            End Select

            ' BETWEEN includes both ends, so rows stamped exactly 00:00:00 on the first day or
            ' 23:59:59 on the last day are included.
            select_date_condition = "(" & Update_Time_Column & " between " & Query.Value(start_time) & " and " & Query.Value(end_time) & ")"
        Else
            select_date_condition = "(1=1)"
        End If

        '選擇帳號
        If user_button.Checked Then
            ' The ticked users, each a parameter of the IN list.
            Dim users As List(Of String) = Checked_Values(Statistics_View_DataTable_User_CheckedComboBoxEdit)

            ' If the toggle is on but no user is ticked, the filter is dropped instead of matching
            ' nothing.
            If users.Count > 0 Then
                select_user_condition = " (" & Query.In_List("USER_NAME", users) & ")"
            Else
                select_user_condition = "(1=1)"
            End If
        Else
            select_user_condition = "(1=1)"
        End If

        'Job
        If job_name_button.Checked Then
            ' Works the same way as the user filter, with an IN list on JOB_NAME. An empty
            ' selection again drops the filter.
            Dim job_names As List(Of String) = Checked_Values(Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit)

            If job_names.Count > 0 Then
                select_job_name_condition = " (" & Query.In_List("JOB_NAME", job_names) & ")"
            Else
                select_job_name_condition = "(1=1)"
            End If
        Else
            select_job_name_condition = "(1=1)"
        End If

        'Barcode
        If barcode_button.Checked Then
            ' The IN list is built from every row of the table, whatever the count.
            Dim barcodes As New List(Of String)

            ' The barcode list comes from the rows in the search-condition table rather than from
            ' a combo box. Column 1 of each row holds the barcode value (the job's JOB_CODE).
            For i = 0 To Search_Condition_Job_Barcode_DataTable.Rows.Count - 1
                barcodes.Add(Trim(Search_Condition_Job_Barcode_DataTable.Rows(i).ItemArray(1).ToString()))
            Next

            select_barcode_condition = " (" & Query.In_List("JOB_CODE", barcodes) & ")"
        Else
            select_barcode_condition = "(1=1)"
        End If

        'Station
        If station_button.Checked Then
            ' GetCheckedItems gives the ticked item texts separated by commas, and an empty text
            ' when nothing is ticked. Trim below removes the space that may follow each comma.
            Dim station_string As String = CStr(Statistics_View_DataTable_Station_CheckedComboBoxEdit.Properties.GetCheckedItems())

            If station_string <> "" Then
                Dim stations = station_string.Split(","c)

                If stations.Length > 0 Then
                    station_string = ""

                    For i = 0 To stations.Length - 1
                        Dim station_index As Integer = 0
                        Dim station_name As String = Trim(stations(i))

                        ' Each name is compared with the texts rm.GetString returns for Station_0
                        ' to Station_6. A name matching none of them keeps index 0.
                        Select Case station_name
                            Case rm.GetString("Station_0")
                                station_index = 0
                            Case rm.GetString("Station_1")
                                station_index = 1
                            Case rm.GetString("Station_2")
                                station_index = 2
                            Case rm.GetString("Station_3")
                                station_index = 3
                            Case rm.GetString("Station_4")
                                station_index = 4
                            Case rm.GetString("Station_5")
                                station_index = 5
                            Case rm.GetString("Station_6")
                                station_index = 6
                        End Select

                        station_string = station_string & station_index.ToString() & ","
                    Next

                    station_string = Strings.Left(station_string, Len(station_string) - 1)
                End If

                ' Job_Process_Detail holds the station's name, not an index: the index list
                ' matches no row.
                select_station_condition = " (" & Query.In_List("STATION_NAME", station_string.Split(","c)) & ")"
            Else
                select_station_condition = "(1=1)"
            End If
        Else
            select_station_condition = "(1=1)"
        End If

        '班別
        If work_time_button.Checked Then
            Dim work_time_string As String = CStr(Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit.Properties.GetCheckedItems())

            If work_time_string <> "" Then
                Dim work_times = work_time_string.Split(","c)

                If work_times.Length > 0 Then
                    work_time_string = ""

                    For i = 0 To work_times.Length - 1
                        ' A shift name that matches neither rm text for Day_Shift nor for
                        ' Night_Shift stays "Day".
                        Dim work_time_value As String = "Day"
                        Dim work_time_name As String = Trim(work_times(i))

                        If work_time_name = rm.GetString("Day_Shift") Then
                            work_time_value = "Day"
                        ElseIf work_time_name = rm.GetString("Night_Shift") Then
                            work_time_value = "Night"
                        End If

                        work_time_string = work_time_string & "'" & work_time_value & "',"
                    Next

                    work_time_string = Strings.Left(work_time_string, work_time_string.Length - 1)
                End If

                ' Job_Process_Detail has no shift column: the shift filter picks every row.
                select_work_time_condition = "(1=1)"
            Else
                select_work_time_condition = "(1=1)"
            End If
        Else
            select_work_time_condition = "(1=1)"
        End If

        '結果
        If result_button.Checked Then
            ' The items stand for the step states the runtime stores in PROCESS_STATUS (PASS, FAIL).
            Dim results As List(Of String) = Checked_Values(Statistics_View_DataTable_Result_CheckedComboBoxEdit)

            ' With no result ticked, the filter is dropped, the same as for users and jobs.
            If results.Count > 0 Then
                select_result_condition = " (" & Query.In_List("PROCESS_STATUS", results) & ")"
            Else
                select_result_condition = "(1=1)"
            End If
        Else
            select_result_condition = "(1=1)"
        End If

        '設定where條件
        search_string = select_date_condition & " and " & select_user_condition & " and " & select_job_name_condition & " and " & select_barcode_condition & " and " & select_station_condition & " and " & select_work_time_condition & " and " & select_result_condition

        ' The first replace removes every disabled criterion after the first one. The second
        ' removes the first criterion's placeholder when the date filter is off. For example, with
        ' only the date on, the joined text reduces to "(Update_Time_Column between ...)". With
        ' every toggle off, "(1=1) and (1=1) ..." first shrinks to "(1=1)" and then to an empty
        ' string.
        search_string = search_string.Replace(" and (1=1)", "")
        search_string = search_string.Replace("(1=1)", "")

        Return search_string
    End Function

    ''' <summary>
    ''' Wraps the value in single quotes and doubles any apostrophe inside it, so O'Neil becomes
    ''' 'O''Neil'. A Nothing value is treated as an empty string instead of throwing.
    ''' </summary>
    Private Shared Function Quote_Search_Value(value As String) As String
        If value Is Nothing Then value = ""
        Return "'" & value.Replace("'", "''") & "'"
    End Function
End Class
