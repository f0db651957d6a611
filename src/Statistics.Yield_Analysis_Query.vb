' Builds a SQLite query string for the yield analysis view from the current state of the form's
' filter controls. The query reads the Unit_Yield_History table. The date filter section must be
' shown, or the result is an empty string. Three WHERE fragments are assembled in order: a job/lot
' text match from the criteria tree, a time bound from the date editors, and an OR group of
' quantity comparisons from the physical and logical panels. These are joined behind " 1=1" and
' completed with a GROUP BY on Group_ID. The two parameters then pick which finished SELECT text
' is returned.
Imports System.Data.SQLite
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports MESCore

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the SQL for the given GridView_Type (0 to 3) and Zero_Signal (0 or 1). It reads
    ''' every filter control directly, so the form's controls must already be populated before it is
    ''' called.
    ''' </summary>
    Private Function Yield_Analysis_Search_String(GridView_Type As Integer, Zero_Signal As Integer) As String


        Dim _Temp_String As String = ""

        ' The first context button of the date accordion element acts as the switch for the whole
        ' query; when it is hidden, no filtering is attempted and the caller receives "".
        If Statistics_View_Yield_Analysis_Date_AccordionControlElement.ContextButtons(0).Visible Then

            ' The date mode is picked from which editor buttons are enabled, checked in the order
            ' _Button1, _Button2, _Button3, _Button4. The first true one wins, except that the To
            ' bound is also applied together with the From bound.
            Dim _Button1 As Boolean = CType(Statistics_View_Yield_Analysis_Interval_Value_DateEdit.Properties.Buttons(0), DevExpress.XtraEditors.Controls.EditorButton).Enabled
            Dim _Button2 As Boolean = CType(Statistics_View_Yield_Analysis_Interval_Value_DateEdit.Properties.Buttons(1), DevExpress.XtraEditors.Controls.EditorButton).Enabled
            ' _Button3 and _Button4 are inverted relative to the first two: they are true when the
            ' second button of the From or To editor is disabled, not enabled.
            Dim _Button3 As Boolean = Not CType(Statistics_View_Yield_Analysis_From_Value_DateEdit.Properties.Buttons(1), DevExpress.XtraEditors.Controls.EditorButton).Enabled
            Dim _Button4 As Boolean = Not CType(Statistics_View_Yield_Analysis_To_Value_DateEdit.Properties.Buttons(1), DevExpress.XtraEditors.Controls.EditorButton).Enabled


            ' _Condition1 carries the job text match and later the merged job/lot group,
            ' _Condition2 the time bounds, and _Condition3 the quantity comparisons. Each one is
            ' either empty or a fragment that can be appended to the WHERE clause.
            Dim _Condition1 As String = ""
            Dim _Condition2 As String = ""

            Dim _Condition3 As String = ""


            Dim _Condition4 As String = ""


            Dim Lot_Value As String = ""


            ' Top-level nodes are matched against resource strings from rm, so a node's Text must
            ' equal the localized "JO" or "LO" string for the current culture to be recognised.
            ' Any other node is ignored.
            If Yield_Analysis_Value_Criteria_Tree.Nodes.Count > 0 Then


                For x = 0 To Yield_Analysis_Value_Criteria_Tree.Nodes.Count - 1

                    If Yield_Analysis_Value_Criteria_Tree.Nodes(x).Text = rm.GetString("JO") Then 'Job

                        ' Nodes(0) is read before the loop, so every job or lot node must have at
                        ' least one child. Each child's Tag must be non-null, since ToString is
                        ' called on it.
                        Dim _Checked_Value_Split As String() = Yield_Analysis_Value_Criteria_Tree.Nodes(x).Nodes(0).Tag.ToString.Split(",")
                        Dim _Checked As Boolean = _Checked_Value_Split.Length > 0

                        For _Indexer = 0 To Yield_Analysis_Value_Criteria_Tree.Nodes(x).Nodes.Count - 1

                            ' Each child Tag is trimmed and has its single quotes doubled, so a
                            ' value like O'Neil becomes O''Neil and stays inside the SQL string
                            ' literal.
                            Dim _Value As String = Yield_Analysis_Value_Criteria_Tree.Nodes(x).Nodes(_Indexer).Tag.ToString.Trim.Replace("'", "''")

                            If _Checked Then
                                If _Condition1 = "" Then
                                    ' The first value gets no prefix and later ones get " Or". Two
                                    ' jobs J1 and J2 give " Upper(Recipe) Like '%J1%' Or Upper(Recipe) Like '%J2%'".
                                    _Condition1 = _Condition1 & " Upper(Recipe) Like '%" & _Value & "%'"
                                Else
                                    _Condition1 = _Condition1 & " Or Upper(Recipe) Like '%" & _Value & "%'"
                                End If
                            End If

                        Next


                    ElseIf Yield_Analysis_Value_Criteria_Tree.Nodes(x).Text = rm.GetString("LO") Then 'Lot

                        ' This is a per-node accumulator. Unlike _Condition1, which keeps growing
                        ' across several job nodes, it starts empty for every lot node.
                        Dim _Temp_Lot_Upper As String = ""

                        Dim _Checked_Value_Split As String() = Yield_Analysis_Value_Criteria_Tree.Nodes(x).Nodes(0).Tag.ToString.Split(",")
                        Dim _Checked As Boolean = _Checked_Value_Split.Length > 0

                        For _Indexer = 0 To Yield_Analysis_Value_Criteria_Tree.Nodes(x).Nodes.Count - 1

                            Dim _Value As String = Yield_Analysis_Value_Criteria_Tree.Nodes(x).Nodes(_Indexer).Tag.ToString.Trim.Replace("'", "''")


                            If _Checked Then
                                If _Temp_Lot_Upper = "" Then
                                    _Temp_Lot_Upper = _Temp_Lot_Upper & " Upper(Lot) Like '%" & _Value & "%'"
                                Else
                                    _Temp_Lot_Upper = _Temp_Lot_Upper & " Or Upper(Lot) Like '%" & _Value & "%'"
                                End If

                            End If

                        Next

                        ' Lot_Value is replaced, not extended, by each lot node that yields text,
                        ' so with two lot nodes only the later node's values reach the query.
                        If _Temp_Lot_Upper <> "" Then
                            Lot_Value = _Temp_Lot_Upper
                        End If
                    End If
                Next
            End If


            ' Collects the job and lot fragments, each wrapped in parentheses, so they can be
            ' combined with Or instead of And.
            Dim _Lot_Condition_Group As New List(Of String)

            If _Condition1 <> "" Then
                _Lot_Condition_Group.Add(" (" & _Condition1 & ")")
            End If

            If Lot_Value <> "" Then
                _Lot_Condition_Group.Add(" (" & Lot_Value & ")")
            End If


            ' A single condition is used as it stands. With both job and lot present they
            ' are joined with Or and wrapped, giving " ( ( Upper(Recipe) Like '%J1%') Or
            ' ( Upper(Lot) Like '%L1%')) ".
            If _Lot_Condition_Group.Count = 1 Then 'Only 1 condition
                ' The single fragment already begins with " (", so it can be appended after " And"
                ' without further wrapping.
                _Condition1 = _Lot_Condition_Group.Item(0)
            ElseIf _Lot_Condition_Group.Count > 1 Then

                _Condition1 = ""
                For Each _Item In _Lot_Condition_Group
                    If _Condition1 = "" Then
                        _Condition1 = " (" & _Item
                    Else
                        _Condition1 = _Condition1 & " Or " & _Item
                    End If
                Next
                _Condition1 = _Condition1 & ") "
            End If

            '-- Condition 2


            If _Button1 Then

                ' The interval editor's Tag holds the chosen preset as an index from 0 to 5. Any
                ' other value leaves _Condition2 empty, so no time bound is applied.
                Select Case Statistics_View_Yield_Analysis_Interval_Value_DateEdit.Tag

                    Case 0 ' Today
                        ' Time is compared as text. Its first ten characters must be in yyyy-MM-dd
                        ' form so that string order matches date order.
                        _Condition2 = " And substr(Time,1,10) = '" & Format(Now, "yyyy-MM-dd") & "'"
                    Case 1 ' Current week
                        ' Weekday with Monday as the first day returns 1 for Monday up to 7 for
                        ' Sunday. On a Thursday it returns 4, and AddDays(-3) lands on that week's
                        ' Monday, which becomes the lower date bound.
                        _Condition2 = " And substr(Time,1,10) >= '" & Format(Now.AddDays(-(Weekday(Now, FirstDayOfWeek.Monday) - 1)), "yyyy-MM-dd") & "'"
                    Case 2 ' 30 days
                        ' Going back 29 days and counting today gives 30 calendar days. The 90-day
                        ' case below uses 89 for the same reason.
                        _Condition2 = " And substr(Time,1,10) >= '" & Format(Now.AddDays(-29), "yyyy-MM-dd") & "'"
                    Case 3 ' 90 days
                        _Condition2 = " And substr(Time,1,10) >= '" & Format(Now.AddDays(-89), "yyyy-MM-dd") & "'"
                    Case 4 ' 48 hours
                        ' Only the date part is compared, so every row from the whole calendar day
                        ' two days back matches, whatever its hour.
                        _Condition2 = " And substr(Time,1,10) >= '" & Format(Now.AddDays(-2), "yyyy-MM-dd") & "'"
                    Case 5 ' 12 hours
                        ' This matches rows whose first 13 characters are at or after the date
                        ' and hour twelve hours back in yyyy-MM-dd-HH form, so Time must be stored
                        ' with a hyphen between day and hour for the comparison to hold.
                        _Condition2 = " And substr(Time,1,13) >= '" & Format(Now.AddHours(-12), "yyyy-MM-dd-HH") & "'"
                    Case Else
                        'not possible

                End Select


            ElseIf _Button2 Then

                ' In this mode each preset matches exactly one hour key in yyyy-MM-dd-HH form. Tag
                ' 0 is the current hour, 1 the same hour a day earlier, 2 the previous hour, 3 the
                ' same hour seven days earlier, 4 the same hour one day later and 5 the same hour
                ' fourteen days earlier. At 14:xx, Tag 2 selects keys ending in -13.
                Select Case Statistics_View_Yield_Analysis_Interval_Value_DateEdit.Tag

                    Case 0
                        _Condition2 = " And substr(Time,1,13) = '" & Format(Now, "yyyy-MM-dd-HH") & "'"
                    Case 1
                        _Condition2 = " And substr(Time,1,13) = '" & Format(Now.AddDays(-1), "yyyy-MM-dd-HH") & "'"
                    Case 2
                        _Condition2 = " And substr(Time,1,13) = '" & Format(Now.AddHours(-1), "yyyy-MM-dd-HH") & "'"
                    Case 3
                        _Condition2 = " And substr(Time,1,13) = '" & Format(Now.AddDays(-7), "yyyy-MM-dd-HH") & "'"
                    Case 4
                        _Condition2 = " And substr(Time,1,13) = '" & Format(Now.AddDays(1), "yyyy-MM-dd-HH") & "'"
                    Case 5
                        _Condition2 = " And substr(Time,1,13) = '" & Format(Now.AddDays(-14), "yyyy-MM-dd-HH") & "'"


                    Case Else
                        'not possible

                End Select


            ElseIf _Button3 Then ' From

                ' The From editor's text is compared as a string against the first 13 characters
                ' of Time. It therefore needs the same yyyy-MM-dd-HH layout for the ordering to be
                ' meaningful.
                _Condition2 = " And substr(Time,1,13) >= '" & Statistics_View_Yield_Analysis_From_Value_DateEdit.Text.Replace("'", "''") & "'"


            End If

            If _Button4 AndAlso Not _Button1 AndAlso Not _Button2 Then ' To

                ' The To bound is used when neither interval mode was selected, together with
                ' the From bound if that is set.
                _Condition2 = _Condition2 & " And substr(Time,1,13) <= '" & Statistics_View_Yield_Analysis_To_Value_DateEdit.Text.Replace("'", "''") & "'"

            End If


            '-- Condition 3


            Dim _Condition_Group As New List(Of String)


            ' Physical quantity comparisons are only read when the physical group check is set.
            ' The individual checks below are then tested one by one, in a fixed order: area, lot,
            ' retest, scrap.
            If Yield_Analysis_Physical_Ckb.Checked Then


                If Yield_Analysis_Physical_Ckb_Area.Checked Then

                    ' Controls are fetched from the panel by name. If a name is not found, the
                    ' lookup yields Nothing and reading its Text throws, so these names must match
                    ' the designer names exactly.
                    Dim _Edit As CheckEdit = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Yield_Analysis_Physical_ckb_Area"), CheckEdit)
                    Dim _ComboBox As Talravia_Combobox = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Yield_Analysis_Physical_Value_Area_Cbe"), Talravia_Combobox)
                    Dim _NumberEdit As TabControlPro.TabControlPro = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Area_TabControlPro"), TabControlPro.TabControlPro)


                    Dim _Arithmetic_Symbol As String = ""

                    ' The combo text is mapped to an SQL comparison operator. The five texts
                    ' listed are the only ones recognised.
                    Select Case _ComboBox.Text

                        Case ">"
                            _Arithmetic_Symbol = " > "
                        Case "<"
                            _Arithmetic_Symbol = " < "
                        Case "="
                            _Arithmetic_Symbol = " = "
                        Case ">="
                            _Arithmetic_Symbol = " >= "
                        Case "<="
                            _Arithmetic_Symbol = " <="
                        Case Else

                    End Select


                    ' The first comparison added to _Condition_Group gets no prefix. Every later
                    ' one gets an "OR" prefix, and this is what the join further down relies on.
                    If _Condition_Group.Count = 0 Then
                        ' The tab page text is inserted as is, without quotes, so it must be a
                        ' numeric literal. For example, "5" with ">" gives " (Quantity_Area > 5)".
                        _Condition3 = " (Quantity_Area" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"
                    Else
                        _Condition3 = "OR" & " (Quantity_Area" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"

                    End If

                    _Condition_Group.Add(_Condition3)

                End If

                If Yield_Analysis_Physical_ckb_Lot.Checked Then

                    Dim _Edit As CheckEdit = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Yield_Analysis_Physical_ckb_Lot"), CheckEdit)
                    Dim _ComboBox As Talravia_Combobox = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Yield_Analysis_Physical_Value_Lot_Cbe"), Talravia_Combobox)
                    Dim _NumberEdit As TabControlPro.TabControlPro = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Lot_TabControlPro"), TabControlPro.TabControlPro)


                    Dim _Arithmetic_Symbol As String = ""

                    Select Case _ComboBox.Text

                        Case ">"
                            _Arithmetic_Symbol = " > "
                        Case "<"
                            _Arithmetic_Symbol = " < "
                        Case "="
                            _Arithmetic_Symbol = " = "
                        Case ">="
                            _Arithmetic_Symbol = " >= "
                        Case "<="
                            _Arithmetic_Symbol = " <="
                        Case Else

                    End Select


                    If _Condition_Group.Count = 0 Then
                        _Condition3 = " (Quantity_Lot" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"
                    Else
                        _Condition3 = "OR" & " (Quantity_Lot" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"

                    End If


                    _Condition_Group.Add(_Condition3)
                End If


                ' The physical retest check filters on the Quantity_Edge_Trim column.
                If Yield_Analysis_Physical_ckb_Retest.Checked Then

                    Dim _Edit As CheckEdit = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Yield_Analysis_Physical_ckb_Retest"), CheckEdit)
                    Dim _ComboBox As Talravia_Combobox = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Yield_Analysis_Physical_Value_Retest_Cbe"), Talravia_Combobox)
                    Dim _NumberEdit As TabControlPro.TabControlPro = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Retest_TabControlPro"), TabControlPro.TabControlPro)


                    Dim _Arithmetic_Symbol As String = ""

                    Select Case _ComboBox.Text

                        Case ">"
                            _Arithmetic_Symbol = " > "
                        Case "<"
                            _Arithmetic_Symbol = " < "
                        Case "="
                            _Arithmetic_Symbol = " = "
                        Case ">="
                            _Arithmetic_Symbol = " >= "
                        Case "<="
                            _Arithmetic_Symbol = " <="
                        Case Else

                    End Select


                    If _Condition_Group.Count = 0 Then
                        _Condition3 = " (Quantity_Edge_Trim" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"
                    Else
                        _Condition3 = "OR" & " (Quantity_Edge_Trim" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"

                    End If


                    _Condition_Group.Add(_Condition3)
                End If


                If Yield_Analysis_Physical_ckb_Scrap.Checked Then

                    Dim _Edit As CheckEdit = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Yield_Analysis_Physical_ckb_Scrap"), CheckEdit)
                    Dim _ComboBox As Talravia_Combobox = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Yield_Analysis_Physical_Value_Scrap_Cbe"), Talravia_Combobox)
                    Dim _NumberEdit As TabControlPro.TabControlPro = CType(Statistics_View_Yield_Analysis_Physical_Panel.Controls("Scrap_TabControlPro"), TabControlPro.TabControlPro)


                    Dim _Arithmetic_Symbol As String = ""

                    Select Case _ComboBox.Text

                        Case ">"
                            _Arithmetic_Symbol = " > "
                        Case "<"
                            _Arithmetic_Symbol = " < "
                        Case "="
                            _Arithmetic_Symbol = " = "
                        Case ">="
                            _Arithmetic_Symbol = " >= "
                        Case "<="
                            _Arithmetic_Symbol = " <="
                        Case Else

                    End Select

                    If _Condition_Group.Count = 0 Then
                        _Condition3 = " (Quantity_Scrap" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"
                    Else
                        _Condition3 = "OR" & " (Quantity_Scrap" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"

                    End If


                    _Condition_Group.Add(_Condition3)
                End If


            End If


            ' Logical comparisons are added to the same group as the physical ones, after them.
            ' With both panels active, all the checked items end up in one OR chain.
            If Yield_Analysis_Logical_ckb.Checked Then

                If Yield_Analysis_Logical_ckb_Pass.Checked Then

                    Dim _Edit As CheckEdit = CType(Statistics_View_Yield_Analysis_Logical_Panel.Controls("Yield_Analysis_Logical_ckb_Pass"), CheckEdit)
                    Dim _ComboBox As Talravia_Combobox = CType(Statistics_View_Yield_Analysis_Logical_Panel.Controls("Yield_Analysis_Logical_Value_Pass_Cbe"), Talravia_Combobox)
                    Dim _NumberEdit As TabControlPro.TabControlPro = CType(Statistics_View_Yield_Analysis_Logical_Panel.Controls("Pass_TabControlPro"), TabControlPro.TabControlPro)

                    Dim _Arithmetic_Symbol As String = ""
                    Dim _Value_Number As String = ""

                    Select Case _ComboBox.Text

                        Case ">"
                            _Arithmetic_Symbol = " > "
                        Case "<"
                            _Arithmetic_Symbol = " < "
                        Case "="
                            _Arithmetic_Symbol = " = "
                        Case ">="
                            _Arithmetic_Symbol = " >= "
                        Case "<="
                            _Arithmetic_Symbol = " <="
                        Case Else

                    End Select


                    ' Whether "OR" is prepended depends on what the physical panel has already
                    ' added, not only on this panel.
                    If _Condition_Group.Count = 0 Then
                        _Condition3 = " (Quantity_Logical_Pass" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"
                    Else
                        _Condition3 = "OR" & " (Quantity_Logical_Pass" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"
                    End If

                    _Condition_Group.Add(_Condition3)
                End If

                If Yield_Analysis_Logical_ckb_Fail.Checked Then

                    Dim _Edit As CheckEdit = CType(Statistics_View_Yield_Analysis_Logical_Panel.Controls("Yield_Analysis_Logical_ckb_Fail"), CheckEdit)
                    Dim _ComboBox As Talravia_Combobox = CType(Statistics_View_Yield_Analysis_Logical_Panel.Controls("Yield_Analysis_Logical_Value_Fail_Cbe"), Talravia_Combobox)
                    Dim _NumberEdit As TabControlPro.TabControlPro = CType(Statistics_View_Yield_Analysis_Logical_Panel.Controls("Fail_TabControlPro"), TabControlPro.TabControlPro)

                    Dim _Arithmetic_Symbol As String = ""
                    Dim _Value_Number As String = ""

                    Select Case _ComboBox.Text

                        Case ">"
                            _Arithmetic_Symbol = " > "
                        Case "<"
                            _Arithmetic_Symbol = " < "
                        Case "="
                            _Arithmetic_Symbol = " = "
                        Case ">="
                            _Arithmetic_Symbol = " >= "
                        Case "<="
                            _Arithmetic_Symbol = " <="
                        Case Else

                    End Select


                    If _Condition_Group.Count = 0 Then
                        _Condition3 = " (Quantity_Logical_Fail" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"
                    Else
                        _Condition3 = "OR" & " (Quantity_Logical_Fail" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"
                    End If

                    _Condition_Group.Add(_Condition3)
                End If


                If Yield_Analysis_Logical_ckb_Retest.Checked Then

                    Dim _Edit As CheckEdit = CType(Statistics_View_Yield_Analysis_Logical_Panel.Controls("Yield_Analysis_Logical_ckb_Retest"), CheckEdit)
                    Dim _ComboBox As Talravia_Combobox = CType(Statistics_View_Yield_Analysis_Logical_Panel.Controls("Yield_Analysis_Logical_Value_Retest_Cbe"), Talravia_Combobox)
                    Dim _NumberEdit As TabControlPro.TabControlPro = CType(Statistics_View_Yield_Analysis_Logical_Panel.Controls("Logical_Retest_TabControlPro"), TabControlPro.TabControlPro)

                    Dim _Arithmetic_Symbol As String = ""
                    Dim _Value_Number As String = ""

                    Select Case _ComboBox.Text

                        Case ">"
                            _Arithmetic_Symbol = " > "
                        Case "<"
                            _Arithmetic_Symbol = " < "
                        Case "="
                            _Arithmetic_Symbol = " = "
                        Case ">="
                            _Arithmetic_Symbol = " >= "
                        Case "<="
                            _Arithmetic_Symbol = " <="
                        Case Else

                    End Select


                    If _Condition_Group.Count = 0 Then
                        _Condition3 = " (Quantity_Logical_Retest" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"
                    Else
                        _Condition3 = "OR" & " (Quantity_Logical_Retest" & _Arithmetic_Symbol & _NumberEdit.SelectedTabPage.Text & ")"
                    End If


                    _Condition_Group.Add(_Condition3)
                End If


            End If


            ' When there is more than one comparison, the prefixed items are joined with a space
            ' and wrapped once, because each later item already carries its own "OR".
            If _Condition_Group.Count = 1 Then
                ' Only 1 condition
                _Condition3 = _Condition_Group.Item(0)
            ElseIf _Condition_Group.Count > 1 Then

                _Condition3 = ""
                For Each _Item In _Condition_Group
                    If _Condition3 = "" Then
                        ' With area > 5 and scrap < 2, this produces "  (Quantity_Area > 5) OR
                        ' (Quantity_Scrap < 2)", and the closing ") " is added after the loop.
                        _Condition3 = " (" & _Item
                    Else
                        _Condition3 = _Condition3 & " " & _Item
                    End If
                Next
                _Condition3 = _Condition3 & ") "
            End If


            ' Combine Condition
            ' _Condition1 + _Condition2 + _Condition3
            _Condition1 = " 1=1" & If(_Condition1 <> "", " And" & _Condition1, "")
            ' The finished clause has the form " 1=1[ And (job/lot)][ And time...][ And
            ' (quantities)] Group BY Group_ID". " 1=1" gives _Condition2, which begins with "
            ' And", something valid to follow even when no job or lot is set.
            _Condition3 = If(_Condition3 <> "", " And" & _Condition3, "") & " Group BY Group_ID"

            Dim _Final_Sql_String As String

            ' The eight SELECT strings below differ only in spacing, so a change to the column
            ' list must be repeated in each of them. For a GridView_Type or Zero_Signal outside
            ' the listed cases, no branch assigns _Final_Sql_String, and Nothing is returned.
            Select Case GridView_Type

                Case 0 ' Area

                    Select Case Zero_Signal

                        ' Quantities are summed per Group_ID. In SQLite, the non-aggregated
                        ' columns such as Line_Name, Time or Note take their values from one row
                        ' of each group.
                        Case 0 ' Zero Signal ( Show Actual)

                            ' Sum Quantity_Area
                            _Final_Sql_String = "select Group_ID,Line_Name,Entity_Name,Module_Name,Process_Name,Time,Operator,Recipe,Lot,Area_Name,Location,Material_ID,SUM(Quantity_Physical) as Quantity_Physical,SUM(Quantity_Area) as Quantity_Area,SUM(Quantity_Lot) as Quantity_Lot,SUM(Quantity_Edge_Trim) as Quantity_Edge_Trim,SUM(Quantity_Scrap) as Quantity_Scrap,SUM(Quantity_Logical_Pass) as Quantity_Logical_Pass,SUM(Quantity_Logical_Fail) as Quantity_Logical_Fail,SUM(Quantity_Logical_Retest) as Quantity_Logical_Retest,SUM(Quantity_Total) as Quantity_Total, Note from Unit_Yield_History WHERE " + _Condition1 + _Condition2 + _Condition3

                        Case 1 ' Show zero signal-aggregated

                            _Final_Sql_String = "select Group_ID,Line_Name,Entity_Name,Module_Name,Process_Name,Time,Operator,Recipe,Lot,Area_Name,Location,Material_ID,SUM(Quantity_Physical) as Quantity_Physical,SUM(Quantity_Area) as Quantity_Area,SUM(Quantity_Lot) as Quantity_Lot,SUM(Quantity_Edge_Trim) as Quantity_Edge_Trim,SUM(Quantity_Scrap) as Quantity_Scrap,SUM(Quantity_Logical_Pass) as Quantity_Logical_Pass, SUM(Quantity_Logical_Fail) as Quantity_Logical_Fail, SUM(Quantity_Logical_Retest) as Quantity_Logical_Retest,SUM(Quantity_Total) as Quantity_Total, Note from Unit_Yield_History WHERE " + _Condition1 + _Condition2 + _Condition3

                        Case Else
                            'not possible
                    End Select

                Case 1 'Lot


                    Select Case Zero_Signal

                        Case 0 ' Zero Signal ( Show Actual)

                            ' Sum Quantity_Lot

                            _Final_Sql_String = "select Group_ID,Line_Name,Entity_Name,Module_Name,Process_Name,Time,Operator,Recipe,Lot,Area_Name,Location,Material_ID,SUM(Quantity_Physical) as Quantity_Physical,SUM(Quantity_Area) as Quantity_Area,SUM(Quantity_Lot) as Quantity_Lot,SUM(Quantity_Edge_Trim ) as Quantity_Edge_Trim,SUM(Quantity_Scrap) as Quantity_Scrap,SUM(Quantity_Logical_Pass) as Quantity_Logical_Pass,SUM(Quantity_Logical_Fail) as Quantity_Logical_Fail,SUM(Quantity_Logical_Retest) as Quantity_Logical_Retest,SUM(Quantity_Total) as Quantity_Total, Note from Unit_Yield_History WHERE " + _Condition1 + _Condition2 + _Condition3

                        Case 1 ' Show zero signal-aggregated

                            ' Sum Quantity_Lot
                            _Final_Sql_String = "select Group_ID,Line_Name,Entity_Name,Module_Name,Process_Name,Time,Operator,Recipe,Lot,Area_Name,Location,Material_ID,SUM(Quantity_Physical) as Quantity_Physical,SUM(Quantity_Area) as Quantity_Area,SUM(Quantity_Lot) as Quantity_Lot,SUM(Quantity_Edge_Trim ) as Quantity_Edge_Trim,SUM(Quantity_Scrap) as Quantity_Scrap,SUM(Quantity_Logical_Pass) as Quantity_Logical_Pass, SUM(Quantity_Logical_Fail) as Quantity_Logical_Fail, SUM(Quantity_Logical_Retest) as Quantity_Logical_Retest,SUM(Quantity_Total) as Quantity_Total, Note from Unit_Yield_History WHERE " + _Condition1 + _Condition2 + _Condition3

                        Case Else
                            'not possible
                    End Select


                Case 2 ' Retest


                    Select Case Zero_Signal

                        Case 0 ' Zero Signal ( Show Actual)

                            ' Sum Quantity_Retest
                            _Final_Sql_String = "select Group_ID,Line_Name,Entity_Name,Module_Name,Process_Name,Time,Operator,Recipe,Lot,Area_Name,Location,Material_ID,SUM(Quantity_Physical) as Quantity_Physical,SUM(Quantity_Area) as Quantity_Area,SUM(Quantity_Lot) as Quantity_Lot,SUM(Quantity_Edge_Trim ) as Quantity_Edge_Trim,SUM(Quantity_Scrap) as Quantity_Scrap,SUM(Quantity_Logical_Pass) as Quantity_Logical_Pass,SUM(Quantity_Logical_Fail) as Quantity_Logical_Fail,SUM(Quantity_Logical_Retest) as Quantity_Logical_Retest,SUM(Quantity_Total) as Quantity_Total, Note from Unit_Yield_History WHERE " + _Condition1 + _Condition2 + _Condition3

                        Case 1 ' Show zero signal-aggregated

                            ' Sum Quantity_Retest
                            _Final_Sql_String = "select Group_ID,Line_Name,Entity_Name,Module_Name,Process_Name,Time,Operator,Recipe,Lot,Area_Name,Location,Material_ID,SUM(Quantity_Physical) as Quantity_Physical,SUM(Quantity_Area) as Quantity_Area,SUM(Quantity_Lot) as Quantity_Lot,SUM(Quantity_Edge_Trim) as Quantity_Edge_Trim,SUM(Quantity_Scrap) as Quantity_Scrap,SUM(Quantity_Logical_Pass) as Quantity_Logical_Pass, SUM(Quantity_Logical_Fail) as Quantity_Logical_Fail, SUM(Quantity_Logical_Retest) as Quantity_Logical_Retest,SUM(Quantity_Total) as Quantity_Total, Note from Unit_Yield_History WHERE " + _Condition1 + _Condition2 + _Condition3


                        Case Else
                            'not possible
                    End Select


                Case 3 ' Scrap


                    Select Case Zero_Signal

                        Case 0 ' Zero Signal ( Show Actual)

                            ' Sum Quantity_Scrap
                            _Final_Sql_String = "select Group_ID,Line_Name,Entity_Name,Module_Name,Process_Name,Time,Operator,Recipe,Lot,Area_Name,Location,Material_ID,SUM(Quantity_Physical) as Quantity_Physical,SUM(Quantity_Area) as Quantity_Area,SUM(Quantity_Lot) as Quantity_Lot,SUM(Quantity_Edge_Trim ) as Quantity_Edge_Trim,SUM(Quantity_Scrap) as Quantity_Scrap,SUM(Quantity_Logical_Pass) as Quantity_Logical_Pass,SUM(Quantity_Logical_Fail) as Quantity_Logical_Fail,SUM(Quantity_Logical_Retest) as Quantity_Logical_Retest,SUM(Quantity_Total) as Quantity_Total, Note from Unit_Yield_History WHERE " + _Condition1 + _Condition2 + _Condition3


                        Case 1 ' Show zero signal-aggregated

                            ' Sum Quantity_Scrap
                            _Final_Sql_String = "select Group_ID,Line_Name,Entity_Name,Module_Name,Process_Name,Time,Operator,Recipe,Lot,Area_Name,Location,Material_ID,SUM(Quantity_Physical) as Quantity_Physical,SUM(Quantity_Area) as Quantity_Area,SUM(Quantity_Lot) as Quantity_Lot,SUM(Quantity_Edge_Trim ) as Quantity_Edge_Trim,SUM(Quantity_Scrap) as Quantity_Scrap,SUM(Quantity_Logical_Pass) as Quantity_Logical_Pass,SUM(Quantity_Logical_Fail) as Quantity_Logical_Fail,SUM(Quantity_Logical_Retest) as Quantity_Logical_Retest,SUM(Quantity_Total) as Quantity_Total, Note from Unit_Yield_History WHERE " + _Condition1 + _Condition2 + _Condition3
                        Case Else
                            'not possible
                    End Select


                Case Else
                    'not possible
            End Select


            ' The caller receives a complete statement with every filter value already embedded.
            ' No parameters are left to bind.
            Return _Final_Sql_String

        Else
            ' Returned when the date section is hidden, so callers can treat an empty string as
            ' "no query".
            Return ""
        End If
    End Function
End Class
