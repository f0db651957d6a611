''' <summary>
''' Drives a TSC label printer through native tsclib.dll calls to print one label carrying five text
''' values. The constructor stores the printer name and seven setup values, and Print_Action passes
''' them to the library on every call. Each call opens the port, applies setup, clears the buffer,
''' draws, prints and closes, in that order. The five values appear twice: once as Windows-font text
''' lines and once inside a raw printer command built from table strings.
''' </summary>
Public Class TSC_Printer

    Private Declare Sub openport Lib "tsclib.dll" Alias "openport" (ByVal PrinterName As String)
    Private Declare Sub closeport Lib "tsclib.dll" Alias "closeport" ()
    Private Declare Sub sendcommand Lib "tsclib.dll" Alias "sendcommand" (ByVal command_Renamed As String)
    Private Declare Sub setup Lib "tsclib.dll" Alias "setup" (ByVal LabelWidth As String, ByVal LabelHeight As String, ByVal Speed As String, ByVal Density As String, ByVal Sensor As String, ByVal Vertical As String, ByVal Offset As String)
    Private Declare Sub downloadpcx Lib "tsclib.dll" Alias "downloadpcx" (ByVal Filename As String, ByVal ImageName As String)
    Private Declare Sub barcode Lib "tsclib.dll" Alias "barcode" (ByVal X As String, ByVal Y As String, ByVal CodeType As String, ByVal Height_Renamed As String, ByVal Readable As String, ByVal rotation As String, ByVal Narrow As String, ByVal Wide As String, ByVal Code As String)
    Private Declare Sub printerfont Lib "tsclib.dll" Alias "printerfont" (ByVal X As String, ByVal Y As String, ByVal FontName As String, ByVal rotation As String, ByVal Xmul As String, ByVal Ymul As String, ByVal Content As String)
    Private Declare Sub clearbuffer Lib "tsclib.dll" Alias "clearbuffer" ()
    Private Declare Sub printlabel Lib "tsclib.dll" Alias "printlabel" (ByVal NumberOfSet As String, ByVal NumberOfCopy As String)
    Private Declare Sub formfeed Lib "tsclib.dll" Alias "formfeed" ()
    Private Declare Sub nobackfeed Lib "tsclib.dll" Alias "nobackfeed" ()
    Private Declare Sub windowsfont Lib "tsclib.dll" Alias "windowsfont" (ByVal X As Integer, ByVal Y As Integer, ByVal fontheight_Renamed As Integer, ByVal rotation As Integer, ByVal fontstyle As Integer, ByVal fontunderline As Integer, ByVal FaceName As String, ByVal TextContent As String)

    ''' <summary>
    ''' Set once in New and only read afterwards; they are kept as strings because the setup call
    ''' takes every argument as a string.
    ''' </summary>
    Private Printer_Name, LabelWidth, LabelHeight, Speed, Density, Sensor, Vertical, Offset As String

    Sub New(ByVal Printer_Name As String, ByVal LabelWidth As String, ByVal LabelHeight As String, ByVal Speed As String, ByVal Density As String, ByVal Sensor As String, ByVal Vertical As String, ByVal Offset As String)
        Me.Printer_Name = Printer_Name
        Me.LabelWidth = LabelWidth
        Me.LabelHeight = LabelHeight
        Me.Speed = Speed
        Me.Density = Density
        Me.Sensor = Sensor
        Me.Vertical = Vertical
        Me.Offset = Offset
    End Sub

    Sub Print_Action(ByVal Normal_Data() As String, ByVal Work_Data() As String)

        Dim buffer As String
        Dim PrintInfo As String

        buffer = ""

        ' Normal_Data must hold at least five elements. It is indexed here, before openport, so a
        ' shorter array throws IndexOutOfRangeException before the port is opened.
        buffer = StringTable.Read(879110) + Normal_Data(0) + StringTable.Read(879122) + Normal_Data(1) + StringTable.Read(879142) + Normal_Data(2) + StringTable.Read(879160) + Normal_Data(3) + StringTable.Read(879182) + Normal_Data(4) + StringTable.Read(879200)

        ' The port must be open before setup, clearbuffer and the drawing calls, and it is closed
        ' again at the end.
        openport(Printer_Name)

        setup(LabelWidth, LabelHeight, Speed, Density, Sensor, Vertical, Offset)

        ' Empties the printer's image buffer so content left from an earlier job is not printed
        ' with this label.
        clearbuffer()

        ' Draws five lines at x 50, each 80 dots below the last (40, 120, 200, 280, 360), 40 dots
        ' high, with no rotation, style or underline.
        windowsfont(50, 40, 40, 0, 0, 0, StringTable.Read(259504), StringTable.Read(879206) + Normal_Data(0))
        windowsfont(50, 120, 40, 0, 0, 0, StringTable.Read(259504), StringTable.Read(879216) + Normal_Data(1))
        windowsfont(50, 200, 40, 0, 0, 0, StringTable.Read(259504), StringTable.Read(879226) + Normal_Data(2))
        windowsfont(50, 280, 40, 0, 0, 0, StringTable.Read(259504), StringTable.Read(879236) + Normal_Data(3))
        windowsfont(50, 360, 40, 0, 0, 0, StringTable.Read(259504), StringTable.Read(879246) + Normal_Data(4))

        ' The raw command built above is sent after the drawn text, so both end up on the same
        ' label.
        PrintInfo = StringTable.Read(879256) + buffer

        sendcommand(PrintInfo)

        ' The same table string is passed for both the number of sets and the number of copies.
        printlabel(StringTable.Read(13632), StringTable.Read(13632))

        ' Reached only if none of the calls above throws.
        closeport()

    End Sub

End Class
