' Shuts the runtime form down from a timer, hides a flyout popup on manual cancel, and writes a
' job's description to the SQLite settings database. The timer handler clears each device field
' before closing the form. The description update opens its own connection, runs a parameterised
' UPDATE through an adapter, frees the adapter objects, then closes the connection and returns
' success as a Boolean.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Text

Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout.Customization
Imports HslCommunication.Profinet.AllenBradley
Imports System.Timers
Imports System.Data.SQLite
Imports DevExpress.XtraCharts

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    'Khai báo các thiết bị truyền thông:

    'Khai báo enter tín hiệu từ người dùng:
    Private Sub Exit_Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Exit_Timer.Elapsed
        ' Turns off the timer that raised the event, reached late-bound through sender, so this
        ' shutdown is not started again by a later tick.
        sender.Enabled = False

        ' Each device field is cleared inside its own Try, so an exception on one does not stop
        ' the others from being released or the form from closing.
        Try    'Tower light
            Tower_Light = Nothing
        Catch ex As Exception
        End Try

        Try    'Barcode scanner
            Barcode_Scanner = Nothing
        Catch ex As Exception
        End Try

        Try
            Tool_Object = Nothing
        Catch ex As Exception
        End Try

        Try    'IO Box
            IO_Box = Nothing
        Catch ex As Exception
        End Try

        Try    'Position module
            Position_Module = Nothing
        Catch ex As Exception
        End Try

        Try    'Audio
            Audio = Nothing
        Catch ex As Exception
        End Try

        Try    'Vision camera
            Vision = Nothing
        Catch ex As Exception
        End Try

        Try    'ASD
            ASD = Nothing
        Catch ex As Exception
        End Try

        Try    'Socket tray
            Socket_Tray = Nothing
        Catch ex As Exception
        End Try

        ' Close runs only after every device field has been set to Nothing.
        Me.Close()  'Đóng trường hiện tại
    End Sub
    ''' <summary>
    ''' The popup is hidden only when the panel's parent is a FlyoutPanel, its popup is open, and
    ''' Enter_Signal is False; in any other case the click does nothing.
    ''' </summary>
    Private Sub Manual_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Manual_Cancel_SimpleButton.Click
        'Kiểm tra trạng thái:
        If TypeOf Flyout_Panel.Parent Is FlyoutPanel AndAlso CType(Flyout_Panel.Parent, FlyoutPanel).IsPopupOpen AndAlso Not Enter_Signal Then
            CType(Flyout_Panel.Parent, FlyoutPanel).HidePopup()
        Else
            Exit Sub
        End If
    End Sub

    'Tự động cập nhật mô tả tương ứng với mã công việc được chọn
    Private Function Set_Job_Description_Value(ByVal Job_ID As Integer, ByVal Job_Description As String) As Boolean
        Dim Result As Boolean
        Result = False

        ' Fills the stored connection string template with Settings_Path and DB_Parameters.
        Dim Connection_String As String = String.Format(My.Resources.ResourceManager.GetString("Connection_String").ToString, Settings_Path, DB_Parameters).ToString

        Dim SQLite_Connection As SQLiteConnection
        SQLite_Connection = New SQLiteConnection(Connection_String)

        Try
            SQLite_Connection.Open()   'Mở kết nối
        Catch ex As Exception
            Result = False
        End Try

        ' A failed Open leaves the connection not open, so the update is skipped and False is
        ' returned.
        If SQLite_Connection.State = ConnectionState.Open Then

            Dim SQL_String As String = "UPDATE [Jobs_Definition] SET [Job_Description] = @Job_Description WHERE [Jobs_Definition].[Job_ID] = @Job_ID"

            Dim Data_Set As DataSet
            Data_Set = New DataSet

            Dim SQLite_Data_Adapter As SQLiteDataAdapter
            SQLite_Data_Adapter = New SQLiteDataAdapter()

            SQLite_Data_Adapter.SelectCommand = New SQLiteCommand(SQL_String, SQLite_Connection)
            ' A Nothing description is stored as an empty string.
            SQLite_Data_Adapter.SelectCommand.Parameters.AddWithValue("@Job_Description", If(Job_Description, String.Empty))
            SQLite_Data_Adapter.SelectCommand.Parameters.AddWithValue("@Job_ID", Job_ID.ToString)

            Fill_Or_Dispose(SQLite_Data_Adapter, Data_Set, SQLite_Connection)

            ' Becomes True once Fill_Or_Dispose returns, however many rows the UPDATE matched,
            ' including none.
            Result = True

            'Giải phóng tài nguyên:
            SQLite_Data_Adapter.SelectCommand.Dispose()
            SQLite_Data_Adapter.Dispose()
            Data_Set.Dispose()
        Else
            Result = False
        End If

        Try
            SQLite_Connection.Close()   'Tiến hành đóng kết nối
            'Giải phóng tài nguyên:
            SQLite_Connection.Dispose()
        Catch ex As Exception
            ' An error while closing or disposing turns even a completed update into False.
            Result = False
        End Try

        Set_Job_Description_Value = Result
    End Function

End Class
