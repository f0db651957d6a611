' Builds the row filter for the torque analysis from the form's filter controls: the
' tightening-step list, a date range, line, App ID and result. Each part becomes its own clause.
' List filters go through Query.In_List, dates through Query.Value, and a switched-off or empty
' filter becomes "1=1". The clauses are joined with " And ", and the needless "1=1" placeholders
' are then stripped out. The function reads the controls only and changes no form state.
Imports DevExpress.Utils

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

#Region "   New"

#Region "       Jsons Auswertung"

    ''' <summary>
    ''' Returns the filter expression on Pset01_Detail_Data (columns as Torque_Analysis_Query names
    ''' them), its values in the query's parameters. Each switched-off or empty filter first becomes
    ''' "1=1" so the parts can always be joined with " And ".
    ''' </summary>
    Private Function Torque_Analysis_Search_String(ByVal Query As Result_Query) As String

        Dim Search_String As String = ""

        ' Each filter view's first context button is cast to CheckContextButton, and its Checked
        ' state turns that filter on or off. If the button at index 0 is some other type, the cast
        ' throws.
        Dim Date_CheckButton As CheckContextButton = CType(Statistics_View_Torque_Analysis_Date_Filter.ContextButtons(0), CheckContextButton)
        Dim Line_CheckButton As CheckContextButton = CType(Statistics_View_Torque_Analysis_Line_Filter.ContextButtons(0), CheckContextButton)
        Dim App_ID_CheckButton As CheckContextButton = CType(Statistics_View_Torque_Analysis_App_ID_Filter.ContextButtons(0), CheckContextButton)
        Dim Result_CheckButton As CheckContextButton = CType(Statistics_View_Torque_Analysis_Result_Filter.ContextButtons(0), CheckContextButton)

        Dim Anzug_res As String = ""
        Dim Date_String As String = ""
        Dim Line_res As String = ""
        Dim App_ID_res As String = ""
        Dim Result_res As String = ""

        ' Today is the default range. It stays in place if the combo's SelectedIndex matches no
        ' case below, for example -1.
        Dim Date_From As String = Format(Now, "yyyy-MM-dd") & " 00:00:00"
        Dim Date_To As String = Format(Now, "yyyy-MM-dd") & " 23:59:59"

        ' The step filter has no on/off button, so it applies whenever any item is checked. The
        ' checked items are read as one comma-separated string.
        Dim Anzug_Text As String = CStr(Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit.Properties.GetCheckedItems)

        Dim Prozess_Array As String() = {}
        Dim Schritt_Array As String() = {}

        Dim Date_time As Date
        Dim Day_of_week As Integer

        Dim Line_Text As String = ""
        Dim Line_Array As String() = {}

        Dim App_ID_Text As String = ""
        Dim App_ID_Array As String() = {}

        Dim Result_Text As String = ""
        Dim Result_Array As String() = {}

        If Anzug_Text <> "" Then
            ' Each item must contain a colon. The text after the first colon, trimmed, is the
            ' batch value, so "Step: 3" gives "3". An item without a colon throws at index 1.
            Prozess_Array = Anzug_Text.Split(",")
            If Prozess_Array.Length > 0 Then
                Dim Anzug_Values As New List(Of String)
                For i = 0 To Prozess_Array.Length - 1
                    Schritt_Array = Prozess_Array(i).Split(":")
                    Anzug_Values.Add(Schritt_Array(1).Trim)
                Next
                ' The tightening's number in its batch.
                Anzug_res = Query.In_List("Tightening_Batch", Anzug_Values)
            Else
                Anzug_res = "1=1"
            End If
        Else
            Anzug_res = "1=1"
        End If

        If Date_CheckButton.Checked Then

            Select Case Statistics_View_Torque_Analysis_ComboBox.SelectedIndex
                Case 0 'Heute
                    Date_From = Format(Now, "yyyy-MM-dd") & " 00:00:00"
                    Date_To = Format(Now, "yyyy-MM-dd") & " 23:59:59"

                Case 1 'Diese Woche
                    ' Weekday with vbMonday gives 1 for Monday through 7 for Sunday, so
                    ' subtracting 1 gives the days since Monday. On a Wednesday it is 2, and the
                    ' range starts that Monday.
                    Day_of_week = Weekday(Now, vbMonday) - 1
                    Date_time = Now
                    Date_From = Format(Date_time.AddDays(0 - Day_of_week), "yyyy-MM-dd") & " 00:00:00"
                    Date_To = Format(Now, "yyyy-MM-dd") & " 23:59:59"

                Case 2 'Dieser Monat
                    ' The day is fixed to 01, so the range starts at the first of the current
                    ' month.
                    Date_From = Format(Now, "yyyy-MM") & "-01 00:00:00"
                    Date_To = Format(Now, "yyyy-MM-dd") & " 23:59:59"

                Case 3 'Dieses Jahr
                    Date_From = Format(Now, "yyyy") & "-01-01 00:00:00"
                    Date_To = Format(Now, "yyyy-MM-dd") & " 23:59:59"

                Case 4 'Letzte 7 Tage
                    Date_time = Now
                    ' Today counts as one of the days, so going back 6 days covers 7 calendar
                    ' days. The 30, 90 and 365 day cases use 29, 89 and 364 for the same reason.
                    Date_From = Format(Date_time.AddDays(-6), "yyyy-MM-dd") & " 00:00:00"
                    Date_To = Format(Now, "yyyy-MM-dd") & " 23:59:59"

                Case 5 'Letzte 30 Tage
                    Date_time = Now
                    Date_From = Format(Date_time.AddDays(-29), "yyyy-MM-dd") & " 00:00:00"
                    Date_To = Format(Now, "yyyy-MM-dd") & " 23:59:59"

                Case 6 'Letzte 90 Tage
                    Date_time = Now
                    Date_From = Format(Date_time.AddDays(-89), "yyyy-MM-dd") & " 00:00:00"
                    Date_To = Format(Now, "yyyy-MM-dd") & " 23:59:59"

                Case 7 'Letzte 365 Tage
                    Date_time = Now
                    Date_From = Format(Date_time.AddDays(-364), "yyyy-MM-dd") & " 00:00:00"
                    Date_To = Format(Now, "yyyy-MM-dd") & " 23:59:59"

                Case 8 'Benutzerdefiniert
                    ' Only the date part of each DateEdit is used. Nothing checks that From is on
                    ' or before To, so a reversed pair matches no rows.
                    Date_From = Format(Statistics_View_Torque_Analysis_Date_From_DateEdit.DateTime, "yyyy-MM-dd") & " 00:00:00"
                    Date_To = Format(Statistics_View_Torque_Analysis_Date_To_DateEdit.DateTime, "yyyy-MM-dd") & " 23:59:59"

            End Select

            ' The bounds are inclusive. Preset ranges end at 23:59:59 so the whole current day is
            ' included. The tightening time is yyyy-MM-dd HH:mm:ss.
            Date_String = Tightening_Time_Column & " >= " & Query.Value(Date_From) & " And " & Tightening_Time_Column & " <= " & Query.Value(Date_To)

        Else
            Date_String = "1=1"
        End If

        If Line_CheckButton.Checked Then
            Line_Text = CStr(Statistics_View_Torque_Analysis_Line_ID_CheckedComboBoxEdit.Properties.GetCheckedItems)
            If Line_Text <> "" Then
                Line_Array = Line_Text.Split(",")
                ' Splitting on "," can leave spaces around each item, which is why every item is
                ' trimmed before it becomes a list value.
                Line_res = Query.In_List("Tool_Serial_Number", Line_Array.Select(Function(Item) Item.Trim))
            Else
                Line_res = "1=1"
            End If
        Else
            Line_res = "1=1"
        End If

        If App_ID_CheckButton.Checked Then
            App_ID_Text = CStr(Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit.Properties.GetCheckedItems)
            If App_ID_Text <> "" Then
                App_ID_Array = App_ID_Text.Split(",")
                ' The App ID is the controller's program number.
                App_ID_res = Query.In_List("Program_Number", App_ID_Array.Select(Function(Item) Item.Trim))
            Else
                App_ID_res = "1=1"
            End If
        Else
            App_ID_res = "1=1"
        End If

        If Result_CheckButton.Checked Then
            Result_Text = CStr(Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit.Properties.GetCheckedItems)
            If Result_Text <> "" Then
                Result_Array = Result_Text.Split(",")
                ' The checked result texts are compared directly with Tightening_Status.
                Result_res = Query.In_List("Tightening_Status", Result_Array.Select(Function(Item) Item.Trim))
            Else
                Result_res = "1=1"
            End If
        Else
            Result_res = "1=1"
        End If

        ' The step clause comes last. Replace can then remove every "1=1 And " while keeping a
        ' trailing "1=1", so the string never ends with a dangling "And".
        Search_String = Date_String & " And " & Line_res & " And " & App_ID_res & " And " & Result_res & " And " & Anzug_res
        ' Filter values sit in query parameters, so only the placeholders can match. For example,
        ' with only the line filter set, "1=1 And L And 1=1 And 1=1 And 1=1" becomes "L And 1=1".
        ' With every filter off, it becomes "1=1".
        Search_String = Replace(Search_String, "1=1 And ", "")

        Torque_Analysis_Search_String = Search_String

    End Function


#End Region

#End Region


End Class
