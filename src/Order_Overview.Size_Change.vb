' Rescales the order overview's fonts, icons and panels to the control's current size. Resize
' events only restart a timer. When that timer elapses, Change_All_Size turns the width and height
' into scale factors and passes them to Size_Change and Font_Change, then sizes the side, title
' and message panels. A second timer debounces resizes of the guidance back panel the same way and
' then calls Move_Guidance_Hotspot. Both timers must be switched off in their Elapsed handlers so
' each burst of resizes triggers one run.
Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Navigation
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Every font size here is a base point size times Y, and X is accepted but not read, so text
    ''' follows the height only. For example, Y = 2 gives 12-point step labels and 24-point torque,
    ''' angle and result values.
    ''' </summary>
    Private Sub Font_Change(ByVal X As Single, ByVal Y As Single)

        Current_Step_Name_LabelControl.Appearance.Font = New Font(FontName, 6 * Y, FontStyle.Bold, GraphicsUnit.Point, 134)
        Current_Step_No_LabelControl.Appearance.Font = New Font(FontName, 6 * Y, FontStyle.Bold, GraphicsUnit.Point, 134)
        Current_Step_Message_LabelControl.Appearance.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Current_Bolt_Label.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)

        ' Normal and Hovered use 6 * Y, but Pressed below uses 5 * Y, so button text shrinks by
        ' one scaled point while pressed. Work_Time_BarStaticItem gets only a Normal font.
        Next_Bolt_BarButtonItem.ItemAppearance.Normal.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Previous_Bolt_BarButtonItem.ItemAppearance.Normal.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Previous_Step_BarButtonItem.ItemAppearance.Normal.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Work_Time_BarStaticItem.ItemAppearance.Normal.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Next_Step_BarButtonItem.ItemAppearance.Normal.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Redo_Step_BarButtonItem.ItemAppearance.Normal.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)

        Next_Bolt_BarButtonItem.ItemAppearance.Hovered.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Previous_Bolt_BarButtonItem.ItemAppearance.Hovered.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Previous_Step_BarButtonItem.ItemAppearance.Hovered.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Next_Step_BarButtonItem.ItemAppearance.Hovered.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Redo_Step_BarButtonItem.ItemAppearance.Hovered.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)

        Next_Bolt_BarButtonItem.ItemAppearance.Pressed.Font = New Font(FontName, 5 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Previous_Bolt_BarButtonItem.ItemAppearance.Pressed.Font = New Font(FontName, 5 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Previous_Step_BarButtonItem.ItemAppearance.Pressed.Font = New Font(FontName, 5 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Next_Step_BarButtonItem.ItemAppearance.Pressed.Font = New Font(FontName, 5 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Redo_Step_BarButtonItem.ItemAppearance.Pressed.Font = New Font(FontName, 5 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)

        ' Each Pset_Type01 group has a title at 6.75 * Y, a bold value at 12 * Y and min, dash and
        ' max captions at 7.5 * Y. With Y = 1.5 these are 10.125, 18 and 11.25 points.
        Pset_Type01_Torque_Title_LayoutControlItem.AppearanceItemCaption.Font = New Font(FontName, 6.75 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Pset_Type01_Torque_LabelControl.Appearance.Font = New Font(FontName, 12 * Y, FontStyle.Bold, GraphicsUnit.Point, 134)
        Pset_Type01_Min_Torque_EmptySpaceItem.AppearanceItemCaption.Font = New Font(FontName, 7.5 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Pset_Type01_Torque_Dash_EmptySpaceItem.AppearanceItemCaption.Font = New Font(FontName, 7.5 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Pset_Type01_Max_Torque_EmptySpaceItem.AppearanceItemCaption.Font = New Font(FontName, 7.5 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)

        Pset_Type01_Angle_Title_LayoutControlItem.AppearanceItemCaption.Font = New Font(FontName, 6.75 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Pset_Type01_Angle_LabelControl.Appearance.Font = New Font(FontName, 12 * Y, FontStyle.Bold, GraphicsUnit.Point, 134)
        Pset_Type01_Min_Angle_EmptySpaceItem.AppearanceItemCaption.Font = New Font(FontName, 7.5 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Pset_Type01_Angle_Dash_EmptySpaceItem.AppearanceItemCaption.Font = New Font(FontName, 7.5 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Pset_Type01_Max_Angle_EmptySpaceItem.AppearanceItemCaption.Font = New Font(FontName, 7.5 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)

        Pset_Type01_Result_Title_LayoutControlItem.AppearanceItemCaption.Font = New Font(FontName, 6.75 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        Pset_Type01_Result_LabelControl.Appearance.Font = New Font(FontName, 12 * Y, FontStyle.Bold, GraphicsUnit.Point, 134)
        Pset_Type01_Pset_No_EmptySpaceItem.AppearanceItemCaption.Font = New Font(FontName, 6 * Y, FontStyle.Regular, GraphicsUnit.Point, 134)
        ' Tool name and number use 5 * Y bold, which is smaller than the app and bolt names at 6 *
        ' Y.
        Pset_Type01_Tool_Name_EmptySpaceItem.AppearanceItemCaption.Font = New Font(FontName, 5 * Y, FontStyle.Bold, GraphicsUnit.Point, 134)
        Pset_Type01_Tool_No_EmptySpaceItem.AppearanceItemCaption.Font = New Font(FontName, 5 * Y, FontStyle.Bold, GraphicsUnit.Point, 134)
        Pset_Type01_App_Name_EmptySpaceItem.AppearanceItemCaption.Font = New Font(FontName, 6 * Y, FontStyle.Bold, GraphicsUnit.Point, 134)
        Pset_Type01_Bolt_Name_EmptySpaceItem.AppearanceItemCaption.Font = New Font(FontName, 6 * Y, FontStyle.Bold, GraphicsUnit.Point, 134)

    End Sub

    ''' <summary>
    ''' X is unused here as well, so icon sizes come only from Y.
    ''' </summary>
    Private Sub Size_Change(ByVal X As Single, ByVal Y As Single)

        Dim Size As Integer
        Dim Elements_Font_Size As Integer

        ' The Single product is converted to Integer when stored, so it is rounded. Y = 1.5 gives
        ' 22.5, which rounds to even as 22, making 22 x 22 pixel button icons.
        Size = 15 * Y
        Previous_Step_BarButtonItem.ImageOptions.SvgImageSize = New Size(Size, Size)
        Previous_Bolt_BarButtonItem.ImageOptions.SvgImageSize = New Size(Size, Size)
        Next_Bolt_BarButtonItem.ImageOptions.SvgImageSize = New Size(Size, Size)
        Next_Step_BarButtonItem.ImageOptions.SvgImageSize = New Size(Size, Size)
        Redo_Step_BarButtonItem.ImageOptions.SvgImageSize = New Size(Size, Size)

        ' This height is one fifth of the control's height and does not use Y.
        Bottom_Message_FlyoutPanel.Height = Me.Height / 5

        ' Despite its name, this value is the pixel size of the square accordion element icons. Y
        ' = 2 makes them 20 x 20.
        Elements_Font_Size = 10 * Y

        ' Any exception in the loop is caught and ignored. Elements after the failing one keep
        ' their old icon size, and the caller still goes on to Font_Change.
        Try
            ' The Nothing check skips the loop before the array exists. An empty array runs 0 to
            ' -1, which means no iterations.
            If Not AccordionControlElement Is Nothing Then
                For I = 0 To AccordionControlElement.Length() - 1
                    AccordionControlElement(I).ImageOptions.SvgImageSize = New Size(Elements_Font_Size, Elements_Font_Size)
                Next
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Switching Enabled off and then on restarts the interval. A run of SizeChanged events
    ''' therefore produces a single rescale, once the interval passes with no further resize.
    ''' </summary>
    Private Sub Order_Overview_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)

        Size_Changed_Timer.Enabled = False
        Size_Changed_Timer.Enabled = True

    End Sub

    Private Sub Size_Changed_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Size_Changed_Timer.Elapsed

        ' The timer is disabled first so it fires once per resize burst rather than repeating.
        Size_Changed_Timer.Enabled = False
        Change_All_Size()
        ' The message panel is set to half the control's width and half its height.
        Message_Panel.Size = New Size(Me.Width / 2, Me.Height / 2)
        Main_LayoutControl.Refresh()

    End Sub

    Private Sub Change_All_Size()
        Dim X As Single
        Dim Y As Single

        ' Scale factors are relative to a 400 x 300 base, so 800 x 600 gives X = 2 and Y = 2. Only
        ' Y feeds the fonts and icon sizes, so they follow the height alone. A height of 0 gives Y
        ' = 0, so the rescale is skipped until the control has a height again.
        X = Me.Width / 400
        Y = Me.Height / 300
        If Y = 0 Then Exit Sub
        Size_Change(X, Y)
        Font_Change(X, Y)
        ' The accordion is forced to its minimized state on every rescale, so an expanded
        ' accordion collapses after a resize.
        AccordionControl.OptionsMinimizing.State = DevExpress.XtraBars.Navigation.AccordionControlState.Minimized
        ' MaximumSize is set before Size so that a smaller maximum from an earlier, narrower
        ' layout cannot clamp the new width. A 1200-pixel-wide control gives a 200-pixel side
        ' panel.
        Side_Panel.MaximumSize = New Size(Me.Width / 6, Me.Height)
        Side_Panel.Size = New Size(Me.Width / 6, Me.Height)
        ' The title panel gets one seventeenth of the height, so a 680-pixel control makes it 40
        ' pixels tall.
        Step_Title_Panel.Height = Me.Height / 17
        Step_Title_Panel.Height = Me.Height / 17
    End Sub

    ''' <summary>
    ''' This uses the same restart-the-timer debounce as Order_Overview_SizeChanged, but on its own
    ''' timer, so guidance resizes do not trigger a full rescale.
    ''' </summary>
    Private Sub Pset_Type01_Guidance_Back_Panel_SizeChanged(sender As Object, e As EventArgs)

        Guidance_Size_Changed_Timer.Enabled = False
        Guidance_Size_Changed_Timer.Enabled = True

    End Sub

    Private Sub Guidance_Size_Changed_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Guidance_Size_Changed_Timer.Elapsed

        ' Only the hotspot is repositioned here. No fonts or sizes change when the guidance panel
        ' alone is resized.
        Guidance_Size_Changed_Timer.Enabled = False
        Move_Guidance_Hotspot()

    End Sub


End Class
