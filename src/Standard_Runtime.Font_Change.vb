' Rescales the visible text of the Standard_Runtime form by rebuilding the Font of each listed
' DevExpress control and appearance state from a fixed base point size multiplied by the factor Y.
' Every font takes its family from the shared Global_Variables.Font_Name, so that value must be
' set before this method runs, and a later change to it only shows after the next call. Y also
' scales the grid's caption and row heights, while X is used only for the width of the job list
' flyout panel. The method keeps no state of its own: calling it again with the same factors
' rebuilds identical fonts, and calling it with new factors replaces all of them.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonPanel

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' X is a horizontal factor applied only to the flyout width near the end. Y is the vertical
    ''' factor applied to every font size and pixel height. Both multiply the base sizes written on
    ''' each line, so a factor of 1 reproduces those sizes. A Y of zero or below makes the Font
    ''' constructor throw ArgumentException on the first line, so no control is changed. Any
    ''' exception stops the method at that point, and controls after it keep their earlier fonts.
    ''' </summary>
    Private Sub Font_Change(X As Single, Y As Single)
        ' Tile items are 7 points when idle and 6 points when pressed, so a tile's text visibly
        ' shrinks while it is held. With Y = 1.5 these become 10.5 and 9 points. Every font here
        ' gives its size in points and passes the same trailing character-set byte, which is never
        ' scaled.
        Me.Bottom_Button_TileControl.AppearanceItem.Normal.Font = New System.Drawing.Font(Global_Variables.Font_Name, 7.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' The ! suffix makes each literal a Single, so every size is a Single product that goes
        ' straight into the Font constructor's Single size argument without conversion.
        Me.Bottom_Button_TileControl.AppearanceItem.Pressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 6.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Log_Sequence_TileControl.AppearanceItem.Normal.Font = New System.Drawing.Font(Global_Variables.Font_Name, 7.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Log_Sequence_TileControl.AppearanceItem.Pressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 6.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        ' The three Pset operate tile controls repeat the same 7 and 6 point pair, so all the tile
        ' strips on the form grow and shrink together.
        Me.Pset_Type03_Operate_TileControl.AppearanceItem.Normal.Font = New System.Drawing.Font(Global_Variables.Font_Name, 7.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Pset_Type03_Operate_TileControl.AppearanceItem.Pressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 6.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Pset_Type04_Operate_TileControl.AppearanceItem.Normal.Font = New System.Drawing.Font(Global_Variables.Font_Name, 7.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Pset_Type04_Operate_TileControl.AppearanceItem.Pressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 6.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Pset_Type07_Operate_TileControl.AppearanceItem.Normal.Font = New System.Drawing.Font(Global_Variables.Font_Name, 7.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Pset_Type07_Operate_TileControl.AppearanceItem.Pressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 6.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        ' Group captions share one 10.5 point regular size.
        ' Current_Pick_Light_Count_Display_GroupControl sits among the numbered groups and gets
        ' the same size.
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Current_Pick_Light_Count_Display_GroupControl.AppearanceCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupControl6.AppearanceCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        ' The grid caption font is only 5 points, much smaller than the 10 unit caption and row
        ' heights set next. That leaves room for the 6 point column text assigned below.
        Me.GridView1.Appearance.ViewCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 5.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' CInt rounds to the nearest integer and sends exact halves to the even value. Y = 1.25
        ' gives 12.5 and a height of 12, while Y = 1.75 gives 17.5 and a height of 18. Fonts keep
        ' the unrounded Single size, so heights and text can differ by up to half a unit from
        ' exact proportion.
        Me.GridView1.ViewCaptionHeight = CInt(10.0! * Y)
        Me.GridView1.RowHeight = CInt(10.0! * Y)

        ' This method sets header and cell fonts on only these two columns of GridView1, each at 6
        ' points regular for both header and cells.
        Me.GridColumn43.AppearanceHeader.Font = New System.Drawing.Font(Global_Variables.Font_Name, 6.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GridColumn43.AppearanceCell.Font = New System.Drawing.Font(Global_Variables.Font_Name, 6.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Step_Name_GridColumn.AppearanceHeader.Font = New System.Drawing.Font(Global_Variables.Font_Name, 6.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Step_Name_GridColumn.AppearanceCell.Font = New System.Drawing.Font(Global_Variables.Font_Name, 6.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        ' The barcode field gets the same 15.75 point bold font for its normal, focused and
        ' read-only appearances, so its text keeps one size when it gains focus or becomes
        ' read-only.
        Me.Barcode_TextEdit.Properties.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 15.75! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Barcode_TextEdit.Properties.AppearanceFocused.Font = New System.Drawing.Font(Global_Variables.Font_Name, 15.75! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Barcode_TextEdit.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(Global_Variables.Font_Name, 15.75! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        ' These three label controls use 10 and 9 point regular text. Each has a single Appearance
        ' font and no pressed or hovered state to match.
        Me.FlyoutPanel3_Label_Control.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Datetime_LabelControl.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 9.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Small_Footer_Text_Info_LabelControl.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 9.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        ' Each of the seven simple buttons set from here through Manual_Cancel_SimpleButton gets
        ' 12 point bold for normal and hovered, and 10.5 point bold while pressed. With Y = 2 that
        ' is 24 and 21 points.
        Me.Job_Configuration_SimpleButton.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' Hovered repeats the normal size, so only pressing changes the button's text size.
        Me.Job_Configuration_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Job_Configuration_SimpleButton.AppearancePressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        Me.Emulate_Tag_SimpleButton.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Emulate_Tag_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Emulate_Tag_SimpleButton.AppearancePressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        Me.Data_Analysis_SimpleButton.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Data_Analysis_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Data_Analysis_SimpleButton.AppearancePressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        ' The remaining buttons keep the same three-line pattern, so a change to one button's
        ' sizes has to be repeated on each block for them to stay matched.
        Me.Comment_SimpleButton.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Comment_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Comment_SimpleButton.AppearancePressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        Me.About_SimpleButton.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.About_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.About_SimpleButton.AppearancePressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        Me.Exit_SimpleButton.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Exit_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Exit_SimpleButton.AppearancePressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        Me.Manual_Cancel_SimpleButton.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Manual_Cancel_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Manual_Cancel_SimpleButton.AppearancePressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 10.5! * Y, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        ' Layout item captions use several sizes: 12 point regular here, 13 point italic for the
        ' current-minimum and several numbered labels, 18 point regular for others, and 8 point
        ' for SimpleLabelItem7. The sizes follow no name pattern, so each one must be read from
        ' its own line rather than inferred from the item's name.
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Current_Min_Torque_Display_SimpleLabelItem.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 13.0! * Y, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SimpleLabelItem1.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 13.0! * Y, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SimpleLabelItem3.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 18.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Current_Min_Angle_Display_SimpleLabelItem.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 13.0! * Y, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SimpleLabelItem4.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 13.0! * Y, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SimpleLabelItem5.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 18.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SimpleLabelItem6.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 18.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' SimpleLabelItem7 is the one 8 point caption among the layout labels. With Y = 1.5 it
        ' reaches 12 points, while its 18 point neighbours reach 27.
        Me.SimpleLabelItem7.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 8.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SimpleLabelItem8.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 18.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SimpleLabelItem2.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 13.0! * Y, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SimpleLabelItem9.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 13.0! * Y, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        ' The memo edit shows the same 12 point text whether it is editable or read-only.
        Me.Pset_Type03_Data_MemoEdit.Properties.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Pset_Type03_Data_MemoEdit.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        ' These two 18 point displays scale with everything else, so at Y = 1.5 they reach 27
        ' points.
        Me.Current_Pick_Light_Count_Display_SimpleLabelItem.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 18.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Job_Status_LabelControl.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 18.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' Tab page headers use 5.25 point italic, the smallest font here. At Y = 0.8 this gives
        ' 4.2 points.
        Me.XtraTabControl1.AppearancePage.Header.Font = New System.Drawing.Font(Global_Variables.Font_Name, 5.25! * Y, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        ' This is the only use of X. The flyout is 350 by 380 at factors of 1. With X = 1.2 and Y
        ' = 1.25 it becomes 420 by 475 after CInt, so width and height can be scaled by different
        ' amounts.
        Me.Job_List_FlyoutPanel.Size = New System.Drawing.Size(CInt(350.0! * X), CInt(380.0! * Y))
        ' Buttons on the flyout's button panel are 8 point when idle or hovered and 7 point when
        ' pressed, following the same shrink-on-press pattern as the tiles.
        Me.Job_List_FlyoutPanel.OptionsButtonPanel.AppearanceButton.Normal.Font = New System.Drawing.Font(Global_Variables.Font_Name, 8.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Job_List_FlyoutPanel.OptionsButtonPanel.AppearanceButton.Hovered.Font = New System.Drawing.Font(Global_Variables.Font_Name, 8.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Job_List_FlyoutPanel.OptionsButtonPanel.AppearanceButton.Pressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 7.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' Only the buttons at indexes 0, 2 and 4 get their image placed above the text, and
        ' indexes 1 and 3 are left unchanged. The Buttons collection must hold at least five
        ' entries, or indexing into it fails before the help controls below are reached.
        Me.Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(0).Properties.ImageLocation = ImageLocation.AboveText
        Me.Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(2).Properties.ImageLocation = ImageLocation.AboveText
        Me.Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(4).Properties.ImageLocation = ImageLocation.AboveText

        ' The help type controls all use 12 point regular. Unlike the buttons above, their pressed
        ' and hovered states keep the full 12 points, so they do not shrink when pressed.
        Me.Help_Type_Select_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Help_Type_Select_ComboBoxEdit.Properties.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Help_Type_Confirm_SimpleButton.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Help_Type_Cancel_SimpleButton.Appearance.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' The combo box's disabled and focused appearances are set as well, so its text stays one
        ' size when it is disabled or gains focus.
        Me.Help_Type_Select_ComboBoxEdit.Properties.AppearanceDisabled.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Help_Type_Confirm_SimpleButton.AppearancePressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Help_Type_Cancel_SimpleButton.AppearancePressed.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Help_Type_Select_ComboBoxEdit.Properties.AppearanceFocused.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Help_Type_Confirm_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' The cancel button's hovered font ends the method. No layout refresh happens here, so the
        ' controls show the new fonts through their own appearance handling.
        Me.Help_Type_Cancel_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font(Global_Variables.Font_Name, 12.0! * Y, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    End Sub
End Class
