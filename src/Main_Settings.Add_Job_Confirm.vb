' Parses the job number from the add-job panel, resets the shared barcode scan settings to their
' defaults, and packs them into one comma-separated string. That string goes to
' Add_Job_Data_Transfer with status "Pending", and Create_Job_Node then adds the entry to the
' tree. The branch that runs depends on whether the tree is empty and, if it is not, on the Tag of
' the focused node ("Step" or "Job"). Each branch ends by disabling the tree, moving the detail
' frame to page 0, hiding the flyout and re-enabling the ribbon. Cancel does only the last two.
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Confirms the add-job panel. Parsing happens once, up front, so a bad number leaves every
    ''' shared setting untouched.
    ''' </summary>
    Private Sub Add_Job_Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Add_Job_Confirm_SimpleButton.Click
        Dim Job_Selection_TreeList As TreeList = Me.Job_Selection_TreeList

        ' The number field must hold a number, or nothing is stored and the panel
        ' stays open.
        Dim Job_Node As Integer
        ' CInt throws InvalidCastException on non-numeric text and OverflowException outside the
        ' Integer range. Decimal text is rounded to the nearest even whole number, so "12.5"
        ' becomes 12.
        Try
            Job_Node = CInt(Add_Job_Number_TextEdit.Text)
        Catch ex As InvalidCastException
            Exit Sub
        Catch ex As OverflowException
            Exit Sub
        End Try

        If Job_Selection_TreeList.Nodes.Count > 0 Then
            ' The focused node's Tag chooses the case. A Tag other than "Step" or "Job" matches no
            ' case, so nothing is stored and the panel stays open.
            Dim Current_Row As TreeListNode = Job_Selection_TreeList.FocusedNode
            Dim Column_Text As String = Current_Row.Tag.ToString

            Select Case Column_Text
                Case "Step"
                    Dim Job_Code_Text As String = Add_Job_Name_TextEdit.Text.Trim

                    ' These shared fields are reset first because the packed string below is built
                    ' from them.
                    Settings_Job_Barcode_Scan_Count = 1
                    Settings_Job_Identification_Code = 0
                    Settings_Job_Identification_Code_Store = 0

                    ' The count converts implicitly to "1", and Job_Code_3 becomes "0_0".
                    Dim Job_Code_2 As String = Settings_Job_Barcode_Scan_Count
                    Dim Job_Code_3 As String = Settings_Job_Identification_Code & "_" & Settings_Job_Identification_Code_Store
                    Dim Job_Code_4 As String = ""

                    ' The loop visits every index of Settings_Job_Barcode_Selection. The Store and
                    ' Desc arrays must be at least as long.
                    Dim Job_Code_Length As Integer = Settings_Job_Barcode_Selection.Length - 1

                    For Z = 0 To Job_Code_Length
                        ' Unlike the other two paths, this one does not clear
                        ' Settings_Job_Barcode_Selection_Desc, so any descriptions already held
                        ' are written into the string.
                        Settings_Job_Barcode_Selection(Z) = "None"
                        Settings_Job_Barcode_Selection_Store(Z) = (Z + 1).ToString

                        ' Only the last entry omits the trailing comma. With two entries and empty
                        ' descriptions, Job_Code_4 is "None_1_,None_2_" and Job_Code_5 is
                        ' "1,0_0,None_1_,None_2_".
                        Dim Last_Item As Boolean = (Z = Settings_Job_Barcode_Selection.Length - 1)

                        If Last_Item = True Then
                            Job_Code_4 = Job_Code_4 & Settings_Job_Barcode_Selection(Z) & "_" & Settings_Job_Barcode_Selection_Store(Z) & "_" & Settings_Job_Barcode_Selection_Desc(Z)
                        Else
                            Job_Code_4 = Job_Code_4 & Settings_Job_Barcode_Selection(Z) & "_" & Settings_Job_Barcode_Selection_Store(Z) & "_" & Settings_Job_Barcode_Selection_Desc(Z) & ","
                        End If
                    Next

                    Dim Job_Code_5 As String = Job_Code_2 & "," & Job_Code_3 & "," & Job_Code_4
                    Dim Job_Code_Status As String = "Pending"

                    ' Only the number, the trimmed name and the packed string vary. Every other
                    ' argument is a fixed literal.
                    Add_Job_Data_Transfer(Job_Node, Job_Code_Text, "", 0, 0, Job_Code_5, "Checkout", "", 0, Job_Code_Status, "", "", "", "Checkout", 0, "Checkout")

                    Settings_Job_Displayed = False
                    Job_Selection_TreeList.Enabled = False
                    ' This path passes False as the last argument. The "Job" path passes True.
                    Create_Job_Node(Job_Selection_TreeList, Job_Node, False)
                    Job_Detail_NavigationFrame.SelectedPageIndex = 0
                    ' The add button is re-enabled here. The "Job" path starts
                    ' Job_Node_Change_Delay_Timer instead.
                    Add_Job_BarButtonItem.Enabled = True
                    Add_Job_FlyoutPanel.HidePopup()
                    RibbonControl.Enabled = True

                Case "Job"
                    Dim Job_Node_Text As String = Add_Job_Number_TextEdit.Text
                    Dim Job_Code_Text As String = Add_Job_Name_TextEdit.Text.Trim

                    Settings_Job_Barcode_Scan_Count = 1
                    Settings_Job_Identification_Code = 0
                    Settings_Job_Identification_Code_Store = 0

                    Dim Job_Code_2 As String = Settings_Job_Barcode_Scan_Count
                    Dim Job_Code_3 As String = Settings_Job_Identification_Code & "_" & Settings_Job_Identification_Code_Store
                    Dim Job_Code_4 As String = ""

                    Dim Job_Code_Length As Integer = Settings_Job_Barcode_Selection.Length - 1

                    For Z = 0 To Job_Code_Length
                        Settings_Job_Barcode_Selection(Z) = "None"
                        Settings_Job_Barcode_Selection_Store(Z) = (Z + 1).ToString
                        ' This path and the empty-tree path clear each description, so every entry
                        ' ends in an empty field such as "None_3_".
                        Settings_Job_Barcode_Selection_Desc(Z) = ""

                        Dim Last_Item As Boolean = (Z = Settings_Job_Barcode_Selection.Length - 1)

                        If Last_Item = True Then
                            Job_Code_4 = Job_Code_4 & Settings_Job_Barcode_Selection(Z) & "_" & Settings_Job_Barcode_Selection_Store(Z) & "_" & Settings_Job_Barcode_Selection_Desc(Z)
                        Else
                            Job_Code_4 = Job_Code_4 & Settings_Job_Barcode_Selection(Z) & "_" & Settings_Job_Barcode_Selection_Store(Z) & "_" & Settings_Job_Barcode_Selection_Desc(Z) & ","
                        End If
                    Next

                    Dim Job_Code_5 As String = Job_Code_2 & "," & Job_Code_3 & "," & Job_Code_4
                    Dim Job_Code_Status As String = "Pending"

                    ' Job_Node_Text is the same text parsed earlier, so this CInt yields the same
                    ' value as Job_Node and cannot fail here.
                    Add_Job_Data_Transfer(CInt(Job_Node_Text), Job_Code_Text, "", 0, 0, Job_Code_5, "Checkout", "", 0, Job_Code_Status, "", "", "", "Checkout", 0, "Checkout")

                    Settings_Job_Displayed = False
                    Job_Selection_TreeList.Enabled = False
                    Create_Job_Node(Job_Selection_TreeList, CInt(Job_Node_Text), True)
                    Job_Detail_NavigationFrame.SelectedPageIndex = 0
                    ' The timer is enabled instead of the add button, so whatever runs on its tick
                    ' follows after the flyout closes.
                    Job_Node_Change_Delay_Timer.Enabled = True
                    Add_Job_FlyoutPanel.HidePopup()
                    RibbonControl.Enabled = True
            End Select
        Else
            ' Runs when the tree has no nodes, so there is no focused node to read a Tag from. It
            ' stores the job the same way as "Step" but also clears descriptions.
            Dim Job_Code_Text As String = Add_Job_Name_TextEdit.Text.Trim

            Settings_Job_Barcode_Scan_Count = 1
            Settings_Job_Identification_Code = 0
            Settings_Job_Identification_Code_Store = 0

            Dim Job_Code_2 As String = Settings_Job_Barcode_Scan_Count
            Dim Job_Code_3 As String = Settings_Job_Identification_Code & "_" & Settings_Job_Identification_Code_Store
            Dim Job_Code_4 As String = ""

            Dim Job_Code_Length As Integer = Settings_Job_Barcode_Selection.Length - 1

            For Z = 0 To Job_Code_Length
                Settings_Job_Barcode_Selection(Z) = "None"
                Settings_Job_Barcode_Selection_Store(Z) = (Z + 1).ToString
                Settings_Job_Barcode_Selection_Desc(Z) = ""

                Dim Last_Item As Boolean = (Z = Settings_Job_Barcode_Selection.Length - 1)

                If Last_Item = True Then
                    Job_Code_4 = Job_Code_4 & Settings_Job_Barcode_Selection(Z) & "_" & Settings_Job_Barcode_Selection_Store(Z) & "_" & Settings_Job_Barcode_Selection_Desc(Z)
                Else
                    Job_Code_4 = Job_Code_4 & Settings_Job_Barcode_Selection(Z) & "_" & Settings_Job_Barcode_Selection_Store(Z) & "_" & Settings_Job_Barcode_Selection_Desc(Z) & ","
                End If
            Next

            Dim Job_Code_5 As String = Job_Code_2 & "," & Job_Code_3 & "," & Job_Code_4
            Dim Job_Code_Status As String = "Pending"

            Add_Job_Data_Transfer(Job_Node, Job_Code_Text, "", 0, 0, Job_Code_5, "Checkout", "", 0, Job_Code_Status, "", "", "", "Checkout", 0, "Checkout")

            Settings_Job_Displayed = False
            Job_Selection_TreeList.Enabled = False
            ' Here the tree is rebuilt from an empty state with False as the last argument, as on
            ' the "Step" path.
            Create_Job_Node(Job_Selection_TreeList, Job_Node, False)
            Job_Detail_NavigationFrame.SelectedPageIndex = 0
            Add_Job_BarButtonItem.Enabled = True
            Add_Job_FlyoutPanel.HidePopup()
            RibbonControl.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Closes the panel without storing anything or resetting the shared barcode settings.
    ''' </summary>
    Private Sub Add_Job_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Add_Job_Cancel_SimpleButton.Click
        Add_Job_FlyoutPanel.HidePopup()
        RibbonControl.Enabled = True
    End Sub

End Class
