' After a vision camera cycle, a background worker optionally deletes aged images from the local
' result folder and then, if the remote path names FTP, uploads the current result image with
' FluentFTP using credentials from the project INI file. Log messages are marshalled to the UI
' thread and appended to the runtime list box. Two double-click handlers and a button bring the
' runtime panel forward.
Imports System.ComponentModel
Imports System.IO
Imports FluentFTP

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub After_Vision_Camera_Work_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles After_Vision_Camera_Work_BackgroundWorker.DoWork
        Dim _Use_FTP As Boolean
        Dim User_Name As String
        Dim Password As String

        ''1. 0보다 크면 이전 사진을 삭제한다.
        Try
            ' An interval of zero or less skips pruning. Any failure here, such as a missing
            ' folder, is swallowed so the upload step still runs.
            If CInt(Current_Pset_Vision_Delete_Interval) > 0 Then
                CheckAndDeleteOldImages()
            End If
        Catch ex As Exception

        End Try

        Threading.Thread.Sleep(800)

        ' The match is case-sensitive, so a remote path without lowercase "ftp" ends the work
        ' here.
        _Use_FTP = Current_Pset_Vision_Result_Image_Remote_Path.Contains("ftp")
        If _Use_FTP = False Then Exit Sub

        '' 2. FTP 접속해서 파일 전송 (동기)
        User_Name = INI.GetStrFromINI("FTP", "USER_NAME", "", Project_INI_File)
        Password = INI.GetStrFromINI("FTP", "PASSWORD", "", Project_INI_File)
        ' Exceptions thrown while connecting or uploading leave DoWork and arrive in
        ' RunWorkerCompleted's e.Error.
        ConnectToFTP(User_Name, Password)
    End Sub


    Private Sub After_Vision_Camera_Work_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles After_Vision_Camera_Work_BackgroundWorker.RunWorkerCompleted

    End Sub

    Private Sub CheckAndDeleteOldImages()
        Dim folderPath As String = Current_Pset_Vision_Result_Image_Local_Path & "\"


        ' 파일 목록 가져오기 (하위 폴더 포함하지 않음)
        Dim files() As String = Directory.GetFiles(folderPath, "*.*")

        ' 각 파일에 대해 날짜 정보를 가져와서 비교
        For i As Integer = 0 To files.Length - 1
            Dim filePath As String = files(i)

            ' 파일 생성 날짜 정보 가져오기
            Dim fileInfo As New FileInfo(filePath)
            Dim timeSpan As TimeSpan = DateTime.Now - fileInfo.CreationTime

            ' Age is measured from creation time in fractional days. With an interval of 7, a file
            ' created 7.5 days ago is deleted and a 6-day-old file is kept.
            If timeSpan.TotalDays > CInt(Current_Pset_Vision_Delete_Interval) Then
                Try
                    File.Delete(filePath)
                Catch ex As Exception
                    ' 삭제 실패 시 예외 처리
                End Try
            End If
        Next
    End Sub

    Private Sub ConnectToFTP(user As String, pwd As String)
        Dim ftp As FtpClient
        Dim Destination_Job_Code As String
        Dim Destination_Part_Number As String
        Dim Destination_Path As String
        Dim Connected As Boolean
        Dim File_Found As Boolean

        ''' PC - SERVER 연결 코드

step1:
        ftp = New FtpClient(Current_Pset_Vision_Result_Image_Remote_Path, user, pwd, 0)
        ''그 다음 연결
        Try
            ' Connect gives up after 5000 ms.
            ftp.Config.ConnectTimeout = 5000
            ftp.Connect()

step2:
            Connected = ftp.IsConnected
            If Connected = False Then
                ' DoWork runs off the UI thread, so list box updates go through Invoke.
                Invoke(New EventHandler(AddressOf Log_Display), "FTP " & rm.GetString("disconnected", CultureInfo))
                Exit Sub
            End If

step3:
            Destination_Part_Number = INI.GetStrFromINI("FTP", "PROGRAM", "", Project_INI_File)

step4:
            Destination_Job_Code = INI.GetStrFromINI("FTP", "Current_Job_Code", "", Project_INI_File)

step5:
            ' The date and job code are joined with no separator. Job code "J1" and part "P7" give
            ' "\<yyyyMMdd>J1\P7".
            Destination_Path = "\" & Format(Date.Now, "yyyyMMdd") & "" & Destination_Job_Code & "\" & Destination_Part_Number

            File_Found = File.Exists(Current_Pset_Vision_Result_Image_FileName)
            If File_Found = False Then
                BeginInvoke(New EventHandler(AddressOf Log_Display), Current_Job_Code & "FTP " & rm.GetString("disconnected", CultureInfo))
                Exit Sub
            End If

step6:
            ' The remote name is the job code plus a seconds timestamp, with no extension.
            ' Overwrite replaces an existing file, and the True argument creates missing remote
            ' folders.
            ftp.UploadFile(Current_Pset_Vision_Result_Image_FileName, Destination_Path & "\" & Current_Job_Code & "_" & Format(Date.Now, "yyyyMMddHHmmss") & "", FtpRemoteExists.Overwrite, True, FtpVerify.None, Nothing)
            Invoke(New EventHandler(AddressOf Log_Display), Current_Job_Code & "FTP " & rm.GetString("", CultureInfo))

        Finally
            ' Runs on success, early exit or exception, so the connection is always released.
            If Not ftp Is Nothing Then ftp.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' The message text arrives as sender. Selecting the last item scrolls the newest entry into
    ''' view.
    ''' </summary>
    Private Sub Log_Display(sender As Object, e As EventArgs)
        Dim str As String
step1:
        str = sender.ToString

step2:
        Runtime_ListBox.Items.Add(Format(Date.Now, "yyyy-MM-dd HH:mm:ss.fff") & "   :   " & str)

step3:
        Runtime_ListBox.SelectedIndex = Runtime_ListBox.Items.Count - 1

step_out:
        Exit Sub
    End Sub
    Private Sub User_Name_LabelControl_DoubleClick(sender As Object, e As EventArgs) Handles User_Name_LabelControl.DoubleClick

        Select Case Remote_DatabaseType
            Case 0
                Exit Sub
            Case Else

        End Select

    End Sub

    Private Sub Logo_PictureEdit_DoubleClick(sender As Object, e As EventArgs) Handles Logo_PictureEdit.DoubleClick
step1:
        Runtime_Panel.BringToFront()

step2:
        Change_Screen()
        Exit Sub
    End Sub
    Private Sub Runtime_SimpleButton_Click(sender As Object, e As EventArgs) Handles Runtime_SimpleButton.Click
        Dim signal As Boolean
step1:
        ' The panel is brought forward only when Enter_Signal is False.
        signal = Enter_Signal = False
step2:
        If signal = False Then GoTo step_out
step3:
        Runtime_Panel.BringToFront()
step_out:
        Exit Sub
    End Sub


End Class
