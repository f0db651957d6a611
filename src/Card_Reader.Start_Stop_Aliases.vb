Partial Public Class Card_Reader

#Region "Start and stop under the names the forms use"
    ''' <summary>
    ''' Starts reading cards (Count_Confirm, Main_User_Settings, Permission).
    ''' </summary>
    Public Sub Start()
        Start_Work()
    End Sub

    ''' <summary>
    ''' Login builds the reader and keeps it out of sight: it reads cards in the background,
    ''' with no window of its own.
    ''' </summary>
    Public Sub Hide()
        Start_Work()
    End Sub

    ''' <summary>
    ''' Starts reading cards; each card arrives through CodeChanged (code 10).
    ''' </summary>
    Public Sub Get_Data_from_Reader()
        Start_Work()
    End Sub

    ''' <summary>
    ''' Stops reading and closes the port (Task_Login, User_Seletion, Permission).
    ''' </summary>
    Public Sub Close()
        Stop_Work()
    End Sub

    Public Sub Close_Reader()
        Stop_Work()
    End Sub

    Public Sub Close_ComPort()
        Stop_Work()
    End Sub

    ''' <summary>
    ''' Count_Confirm's close timer lets go of the reader with this call: the port is closed.
    ''' </summary>
    Public Sub Delete_File()
        Stop_Work()
    End Sub
#End Region

End Class
