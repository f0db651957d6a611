' Builds and toggles numbered oval hotspot markers over a picture panel. Add_Hotspot_Oval turns
' "left,top,width,height" strings into hidden oval shapes and numbered labels, scaled from the
' original picture size to the panel's current size, and stores them in parallel form-level
' arrays. Display_Hotspot_Oval_1 takes a 1-based hotspot number, shows that oval, adds it to
' Hotspot_Data_ShapeContainer, and recolors and flashes it according to
' Current_Pset_Position_Control. Hide_Hotspot_Oval_1 only makes an oval invisible again. Both
' toggling functions read the arrays that Add_Hotspot_Oval allocates, so it has to run first.
Imports System.Data.SQLite
Imports TELVIRIX_Logger

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Add Hotspot Oval Control
    ''' </summary>
    Private Function Add_Hotspot_Oval(ByVal Pic_Width_Origin As Integer, ByVal Pic_Height_Origin As Integer, ByVal Hotspot_Size() As String) As Boolean

        ' Every array below is sized to this count; an empty input gives empty arrays, skips the
        ' loop and still returns True.
        Dim Hotspot_Item_Length As Integer = Hotspot_Size.Length

        Dim CURRENT_PIC_SIZE As Size
        Dim CURRENT_WIDTH_RATE As Double
        Dim CURRENT_HEIGHT_RATE As Double
        CURRENT_PIC_SIZE = Me.Picture_Display_NavigationPage_SidePanel.Size
        ' Scale factors from original picture pixels to panel pixels, e.g. a panel 800 wide over a
        ' 1600-wide original gives 0.5, so a stored left of 400 and width of 150 become 200 and
        ' 75.
        CURRENT_WIDTH_RATE = CURRENT_PIC_SIZE.Width / Pic_Width_Origin
        CURRENT_HEIGHT_RATE = CURRENT_PIC_SIZE.Height / Pic_Height_Origin

        ' ReDim without Preserve replaces any shapes and labels from an earlier call; all six
        ' arrays share the zero-based hotspot index.
        ReDim Hotspot_OvalShape(Hotspot_Item_Length - 1)
        ReDim Hotspot_Oval_Text(Hotspot_Item_Length - 1)
        ReDim Hotspot_Left_Final(Hotspot_Item_Length - 1)
        ReDim Hotspot_Top_Final(Hotspot_Item_Length - 1)
        ReDim Hotspot_Width_Final(Hotspot_Item_Length - 1)
        ReDim Hotspot_Height_Final(Hotspot_Item_Length - 1)

        For Hotspot_ID As Integer = 0 To Hotspot_Item_Length - 1
            Dim Check_Value As Boolean
            ' "0,0,0,0" marks a hotspot with no stored position; it gets a fixed 60x60 marker at
            ' the panel's top-left corner instead of scaled coordinates.
            Check_Value = (Hotspot_Size(Hotspot_ID) = "0,0,0,0")
            If Check_Value = True Then
                Dim Hotspot_Param() As String
                Hotspot_Param = Hotspot_Size(Hotspot_ID).Split(",")

                ' These default values are not multiplied by the width or height rates, so this
                ' marker keeps the same size whatever the panel size.
                Hotspot_Left_Final(Hotspot_ID) = 0
                Hotspot_Top_Final(Hotspot_ID) = 0
                Hotspot_Width_Final(Hotspot_ID) = 60
                Hotspot_Height_Final(Hotspot_ID) = 60

                Dim Temp_Shape As Microsoft.VisualBasic.PowerPacks.OvalShape = New Microsoft.VisualBasic.PowerPacks.OvalShape
                Dim Temp_Left As Integer
                Dim Temp_Top As Integer
                Dim Temp_Width As Integer
                Dim Temp_Height As Integer
                Dim Temp_Hotspot_Zoom_Rate As Double
                Dim Temp_Hotspot_Zoom_Rate_Height As Double

                Temp_Left = Hotspot_Left_Final(Hotspot_ID)
                Temp_Top = Hotspot_Top_Final(Hotspot_ID)
                Temp_Width = Hotspot_Width_Final(Hotspot_ID)
                Temp_Height = Hotspot_Height_Final(Hotspot_ID)

                'Oval
                Temp_Shape.Name = "Oval" + (Hotspot_ID + 1).ToString("0")
                Temp_Shape.Size = New System.Drawing.Size(Temp_Width, Temp_Height)
                Temp_Shape.Location = New System.Drawing.Point(Temp_Left, Temp_Top)
                ' The unpositioned marker has a LimeGreen border, no FillColor and a SizeAll
                ' cursor, unlike the positioned branch.
                Temp_Shape.BorderColor = System.Drawing.Color.LimeGreen
                Temp_Shape.SelectionColor = Hotspot_Colors.HOTSPOT_LINE_SELCTION_COLOR
                Temp_Shape.BorderWidth = 8
                Temp_Shape.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                Temp_Shape.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.None
                Temp_Shape.Cursor = System.Windows.Forms.Cursors.SizeAll
                ' Shapes start hidden and are not added to any container here;
                ' Display_Hotspot_Oval_1 does both later.
                Temp_Shape.Visible = False
                Me.Hotspot_OvalShape(Hotspot_ID) = Temp_Shape

                ' Label font and size scale against a 75-pixel reference: the default width of 60
                ' gives 0.8, so a 14.4 pt font and a 48x24 label.
                Temp_Hotspot_Zoom_Rate = Temp_Width / 75
                Temp_Hotspot_Zoom_Rate_Height = Temp_Height / 75

                'Label
                Dim Temp_Oval_Text As Label
                Temp_Oval_Text = New System.Windows.Forms.Label
                Temp_Oval_Text.AutoSize = False
                Temp_Oval_Text.ForeColor = Hotspot_Colors.HOTSPOT_BORDER_COLOR
                Temp_Oval_Text.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                ' A hotspot with a scaled width of 0 gives a font size of 0, which the Font
                ' constructor rejects with an exception that this method does not catch.
                Temp_Oval_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 18 * Temp_Hotspot_Zoom_Rate, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Temp_Oval_Text.BackColor = Hotspot_Colors.HOTSPOT_TEXT_BACK_COLOR
                Temp_Oval_Text.Name = "Oval_Text" + (Hotspot_ID + 1).ToString("0")
                Temp_Oval_Text.TabIndex = Hotspot_ID + 1
                ' The label shows the 1-based hotspot number, the same number
                ' Display_Hotspot_Oval_1 and Hide_Hotspot_Oval_1 take.
                Temp_Oval_Text.Text = Hotspot_ID + 1
                Temp_Oval_Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                Temp_Oval_Text.Size = New System.Drawing.Size(CInt(60 * Temp_Hotspot_Zoom_Rate), CInt(30 * Temp_Hotspot_Zoom_Rate_Height))
                Me.Hotspot_Oval_Text(Hotspot_ID) = Temp_Oval_Text
            Else
                Dim Hotspot_Param() As String
                Hotspot_Param = Hotspot_Size(Hotspot_ID).Split(",")

                ' Fields are parsed with CDbl in the current culture; a string with fewer than
                ' four fields, or a field that is not a number, throws out of this method.
                ' Example: "400,100,150,150" with rates 0.5 gives left 200, top 50, width 75,
                ' height 75.
                Hotspot_Left_Final(Hotspot_ID) = (CDbl(Hotspot_Param(0))) * CURRENT_WIDTH_RATE
                Hotspot_Top_Final(Hotspot_ID) = CDbl(Hotspot_Param(1)) * CURRENT_HEIGHT_RATE
                Hotspot_Width_Final(Hotspot_ID) = (CDbl(Hotspot_Param(2))) * CURRENT_WIDTH_RATE
                Hotspot_Height_Final(Hotspot_ID) = (CDbl(Hotspot_Param(3))) * CURRENT_HEIGHT_RATE

                Dim Temp_Shape As Microsoft.VisualBasic.PowerPacks.OvalShape = New Microsoft.VisualBasic.PowerPacks.OvalShape
                Dim Temp_Left As Integer
                Dim Temp_Top As Integer
                Dim Temp_Width As Integer
                Dim Temp_Height As Integer
                Dim Temp_Hotspot_Zoom_Rate As Double
                Dim Temp_Hotspot_Zoom_Rate_Height As Double

                Temp_Left = Hotspot_Left_Final(Hotspot_ID)
                Temp_Top = Hotspot_Top_Final(Hotspot_ID)
                Temp_Width = Hotspot_Width_Final(Hotspot_ID)
                Temp_Height = Hotspot_Height_Final(Hotspot_ID)

                'Oval
                Temp_Shape.Name = "Oval" + (Hotspot_ID + 1).ToString("0")
                Temp_Shape.Size = New System.Drawing.Size(Temp_Width, Temp_Height)
                Temp_Shape.Location = New System.Drawing.Point(Temp_Left, Temp_Top)
                ' Positioned hotspots use the configured border and fill colors, and their labels
                ' get a white background rather than HOTSPOT_TEXT_BACK_COLOR.
                Temp_Shape.BorderColor = Hotspot_Colors.HOTSPOT_BORDER_COLOR
                Temp_Shape.SelectionColor = Hotspot_Colors.HOTSPOT_LINE_SELCTION_COLOR
                Temp_Shape.BorderWidth = 8
                Temp_Shape.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                Temp_Shape.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.None
                Temp_Shape.FillColor = Hotspot_Colors.HOTSPOT_FILL_COLOR
                Temp_Shape.Visible = False
                Me.Hotspot_OvalShape(Hotspot_ID) = Temp_Shape

                Temp_Hotspot_Zoom_Rate = Temp_Width / 75
                Temp_Hotspot_Zoom_Rate_Height = Temp_Height / 75

                'Label
                Dim Temp_Oval_Text As Label
                Temp_Oval_Text = New System.Windows.Forms.Label
                Temp_Oval_Text.AutoSize = False
                Temp_Oval_Text.ForeColor = Hotspot_Colors.HOTSPOT_BORDER_COLOR
                Temp_Oval_Text.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                Temp_Oval_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 18 * Temp_Hotspot_Zoom_Rate, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Temp_Oval_Text.BackColor = System.Drawing.Color.White
                Temp_Oval_Text.Name = "Oval_Text" + (Hotspot_ID + 1).ToString("0")
                Temp_Oval_Text.TabIndex = Hotspot_ID + 1
                Temp_Oval_Text.Text = Hotspot_ID + 1
                Temp_Oval_Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                Temp_Oval_Text.Size = New System.Drawing.Size(CInt(60 * Temp_Hotspot_Zoom_Rate), CInt(30 * Temp_Hotspot_Zoom_Rate_Height))
                Me.Hotspot_Oval_Text(Hotspot_ID) = Temp_Oval_Text
            End If
        Next

        ' Reaching this line means every entry was built; any parse or font failure has already
        ' left the method as an exception.
        Return True
    End Function

    ''' <summary>
    ''' Vẽ ra Hotspot Oval Shape
    ''' </summary>
    ''' <param name="Hotspot_ID">Số thứ tự Hotspot (bắt đầu từ 1)</param>
    Private Function Display_Hotspot_Oval_1(ByVal Hotspot_ID As Integer) As Boolean
        Dim Data_Exist_BOOL As Boolean
        Dim Max_Hotspot_EA As Integer
        Dim Is_Within_Hotspot_Max_Range As Boolean
        Dim Is_Valid_Hotspot_ID As Boolean

        Data_Exist_BOOL = False
        Max_Hotspot_EA = 0

        ' Max_Hotspot_EA is only used in the log message; if the array was never allocated, the
        ' Try leaves it at 0.
        Try
            Max_Hotspot_EA = Hotspot_OvalShape.Length
        Catch ex As Exception
        End Try

        ' Hotspot numbers are 1-based, so 0 or a negative number returns False without touching
        ' the arrays.
        Is_Valid_Hotspot_ID = Hotspot_ID > 0

        If Is_Valid_Hotspot_ID Then
            Try
                ' A number equal to Length maps to the last element, index Length - 1; a larger
                ' number returns False. An unallocated array throws here and is caught below.
                Is_Within_Hotspot_Max_Range = Hotspot_ID <= Hotspot_OvalShape.Length

                If Is_Within_Hotspot_Max_Range Then

                    Dim Temp_Oval_Shape As Microsoft.VisualBasic.PowerPacks.OvalShape
                    Dim Build_Status As Integer
                    Dim Set_Display_YES As Boolean
                    Dim Set_Color_GRAY_YES As Boolean

                    Temp_Oval_Shape = New Microsoft.VisualBasic.PowerPacks.OvalShape
                    ' This takes the stored shape itself, so making it visible and recoloring it
                    ' below changes the array element.
                    Temp_Oval_Shape = Hotspot_OvalShape(Hotspot_ID - 1)
                    Temp_Oval_Shape.Visible = True
                    ' Attaching to the container happens only here; Add_Hotspot_Oval leaves every
                    ' shape detached.
                    Me.Hotspot_Data_ShapeContainer.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Temp_Oval_Shape})

                    ' Return BOOL
                    Data_Exist_BOOL = True

                    ' States 0 and 2 recolor yellow and state 1 recolors gray, and the flash runs
                    ' only if the recolor returns True. Any other value leaves the oval visible
                    ' with its existing color.
                    Build_Status = Current_Pset_Position_Control

                    Select Case Build_Status
                        Case 0
                            Set_Display_YES = Change_Hotspot_Oval_Color_Yellow_1(Hotspot_ID)
                            If Set_Display_YES Then
                                Flash_Hotspot_Oval_1(Hotspot_ID)
                            End If
                        Case 1
                            Set_Color_GRAY_YES = Change_Hotspot_Oval_Color_Gray_1(Hotspot_ID)
                            If Set_Color_GRAY_YES Then
                                Flash_Hotspot_Oval_1(Hotspot_ID)
                            End If
                        Case 2
                            Set_Display_YES = Change_Hotspot_Oval_Color_Yellow_1(Hotspot_ID)
                            If Set_Display_YES Then
                                Flash_Hotspot_Oval_1(Hotspot_ID)
                            End If
                    End Select
                End If

            Catch ex As Exception
                ' Exceptions from the color and flash calls also end up here, after the shape may
                ' already be visible and in the container.
                logger.[Error]("Fail to Hide Oval" & Hotspot_ID.ToString & "Total Actual HotSpot is" & Max_Hotspot_EA.ToString & " " & ex.ToString)
                ' Return BOOL
                Data_Exist_BOOL = False
            End Try
        Else
            Data_Exist_BOOL = False
        End If

        Return Data_Exist_BOOL
    End Function

    ''' <summary>
    ''' Ẩn Hotspot Oval Shape
    ''' </summary>
    ''' <param name="Hotspot_ID">Số thứ tự Hotspot (bắt đầu từ 1)</param>
    Private Function Hide_Hotspot_Oval_1(ByVal Hotspot_ID As Integer) As Boolean
        Dim Data_Exist_BOOL As Boolean
        Dim Is_Within_Hotspot_Max_Range As Boolean
        Dim Is_Valid_Hotspot_ID As Boolean

        Data_Exist_BOOL = False
        ' Same 1-based numbering rule as Display_Hotspot_Oval_1; 0 or a negative number returns
        ' False.
        Is_Valid_Hotspot_ID = Hotspot_ID > 0

        If Is_Valid_Hotspot_ID Then
            Try
                ' An out-of-range number returns False. An unallocated array throws, is caught,
                ' and also gives False.
                Is_Within_Hotspot_Max_Range = Hotspot_ID <= Hotspot_OvalShape.Length

                Dim Temp_Oval_Shape As Microsoft.VisualBasic.PowerPacks.OvalShape

                If Is_Within_Hotspot_Max_Range Then
                    Temp_Oval_Shape = New Microsoft.VisualBasic.PowerPacks.OvalShape
                    Temp_Oval_Shape = Hotspot_OvalShape(Hotspot_ID - 1)

                    ' Only visibility changes: the shape stays in Hotspot_Data_ShapeContainer and
                    ' keeps its current colors.
                    Temp_Oval_Shape.Visible = False

                    ' Return BOOL
                    Data_Exist_BOOL = True
                End If

            Catch ex As Exception
                ' Return BOOL
                Data_Exist_BOOL = False
            End Try
        Else
            Data_Exist_BOOL = False
        End If

        Return Data_Exist_BOOL
    End Function

End Class
