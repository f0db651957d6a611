''' <summary>
''' Values that several screens share.
''' </summary>
Public Module Global_Variables

#Region "Fonts"
    ''' <summary>
    ''' The face of the fonts that the runtime screens build in code when they rescale
    ''' (Font_Change): the face the designers use most.
    ''' </summary>
    Public Font_Name As String = "Tahoma"

    ''' <summary>
    ''' The same face under the name the order overview uses.
    ''' </summary>
    Public FontName As String = Font_Name
#End Region

#Region "Files"
    ''' <summary>
    ''' The users database below the settings folder ("Data Source=" &amp; Settings_Path &amp;
    ''' inifilename): Settings.db, whose Users table holds the users (docs/DATA_LAYOUT.md 2.3).
    ''' </summary>
    Public inifilename As String = "\Settings.db"
#End Region

End Module
