' Manages the form's vision cameras and audio devices. Each device is created for an index, its
' status-code event is subscribed, and the Vision_Connected_Status and Audio_Connected_Status
' arrays are kept in step with the codes it reports. While the navigation frame shows page 5,
' camera status changes also update the display through calls queued with BeginInvoke. The start,
' stop and save helpers act on Current_Pset_Device_Index and do nothing unless that index is
' non-negative and its camera is flagged connected. Audio playback is gated on its connected flag
' in the same way.
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' ShowDialog shows the statistics form modally, so this handler does not return until that
    ''' form closes.
    ''' </summary>
    Private Sub ASD_Data_SimpleButton_Click(sender As Object, e As EventArgs) Handles ASD_Data_SimpleButton.Click

        Dim ASD_Status As ASD_Statistics

        ASD_Status = New ASD_Statistics

        ASD_Status.ShowDialog()


    End Sub

#Region "Vision"

    ''' <summary>
    ''' Only Vision_Type 0 builds a camera; any other type leaves Vision(Index) untouched. The
    ''' handler is attached before Start_Vision_Camera, so status codes raised while starting also
    ''' reach Vision_CodeChangeCatched.
    ''' </summary>
    Private Sub Start_Vision(Index As Integer)
        Select Case Vision_Type(Index)
            Case 0 'Bar Code Vision
                Vision(Index) = New Vision_Camera(Vision_Name(Index), Vision_Type(Index), Vision_Properties(Index), Index)
                AddHandler Vision(Index).CodeChanged, AddressOf Vision_CodeChangeCatched

                Start_Vision_Camera(Vision(Index))

        End Select

    End Sub

    ''' <summary>
    ''' Codes 0, 10 and 20 mark the camera disconnected and clear the display. Codes 1, 11 and 21
    ''' mark it connected and redisplay it. Code 2 only clears the flag, and unlisted codes change
    ''' nothing. For example, c=11 with Device_Index=2 sets Vision_Connected_Status(2)=True and, if
    ''' page 5 is selected, queues Vision_Redisplay for device 2.
    ''' </summary>
    Private Sub Vision_CodeChangeCatched(ByVal c As Integer, ByVal Device_Name As String, ByVal Device_Index As Integer)
        Select Case c
            Case 0
                Vision_Connected_Status(Device_Index) = False
                If Runtime_Navigation_Frame.SelectedPageIndex = 5 Then
                    Try
                        ' Exceptions from queuing the call are discarded, so the connected flag
                        ' set above stays updated even when the display call cannot be posted.
                        BeginInvoke(New EventHandler(AddressOf Vision_No_Display))
                    Catch ex As Exception
                    End Try
                End If
            Case 1
                Vision_Connected_Status(Device_Index) = True
                If Runtime_Navigation_Frame.SelectedPageIndex = 5 Then
                    Try
                        ' The device index travels as the handler's sender argument, which
                        ' Vision_Redisplay converts back to an Integer.
                        BeginInvoke(New EventHandler(AddressOf Vision_Redisplay), Device_Index)
                    Catch ex As Exception
                    End Try
                End If
            Case 2
                Vision_Connected_Status(Device_Index) = False
            Case 10
                Vision_Connected_Status(Device_Index) = False
                If Runtime_Navigation_Frame.SelectedPageIndex = 5 Then
                    Try
                        BeginInvoke(New EventHandler(AddressOf Vision_No_Display))
                    Catch ex As Exception
                    End Try
                End If
            Case 11
                Vision_Connected_Status(Device_Index) = True
                If Runtime_Navigation_Frame.SelectedPageIndex = 5 Then
                    Try
                        BeginInvoke(New EventHandler(AddressOf Vision_Redisplay), Device_Index)
                    Catch ex As Exception
                    End Try
                End If
            Case 20
                Vision_Connected_Status(Device_Index) = False
                If Runtime_Navigation_Frame.SelectedPageIndex = 5 Then
                    Try
                        BeginInvoke(New EventHandler(AddressOf Vision_No_Display))
                    Catch ex As Exception
                    End Try
                End If
            Case 21
                Vision_Connected_Status(Device_Index) = True
                If Runtime_Navigation_Frame.SelectedPageIndex = 5 Then
                    Try
                        BeginInvoke(New EventHandler(AddressOf Vision_Redisplay), Device_Index)
                    Catch ex As Exception
                    End Try
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Blanks the camera picture and sets the device status indicator with Change_Device_Status(0,
    ''' 0).
    ''' </summary>
    Private Sub Vision_No_Display(ByVal sender As Object, ByVal e As EventArgs)
        Vision_Page_VisionCamera1Display.Image = Nothing
        Change_Device_Status(0, 0)
    End Sub

    ''' <summary>
    ''' If the camera is already grabbing, only its display window handle is pointed at the page's
    ''' display control. Otherwise Vision_Start_Play is called, and it acts on
    ''' Current_Pset_Device_Index. The status is set to (0, 1) whether or not that start succeeds.
    ''' </summary>
    Private Sub Vision_Redisplay(ByVal sender As Object, ByVal e As EventArgs)
        Dim Index As Integer
        Dim Is_Grab As Boolean

        Index = CType(sender, Integer)
        Is_Grab = Vision(Index).m_bIsGrabbing
        If Is_Grab = True Then
            Vision(Index).stDisplayInfo.hWnd = Vision_Page_VisionCamera1Display.Handle
        Else
            Vision_Start_Play(Current_Pset_Vision_Act_Type)
        End If
        Change_Device_Status(0, 1)
    End Sub

    ''' <summary>
    ''' Returns True only when the current index is non-negative, that camera is flagged connected
    ''' and Start_Play returns True. The display handle is assigned only after grabbing has started.
    ''' Vision_Act_Type is not read.
    ''' </summary>
    Private Function Vision_Start_Play(ByVal Vision_Act_Type As Integer) As Boolean
        Dim Start_Normal As Boolean
        Dim Is_Index_Good As Boolean
        Dim Is_Connected As Boolean
        Dim Is_Start_Grab As Boolean

        Is_Index_Good = False
        If Current_Pset_Device_Index > -1 Then
            Is_Index_Good = True
        End If

        If Is_Index_Good = True Then
            Is_Connected = Vision_Connected_Status(Current_Pset_Device_Index)
            If Is_Connected = True Then
                Is_Start_Grab = Vision(Current_Pset_Device_Index).Start_Play()
                If Is_Start_Grab = False Then
                    Start_Normal = False
                Else
                    ' Assigning the display control's handle routes the camera's output to the
                    ' vision page.
                    Vision(Current_Pset_Device_Index).stDisplayInfo.hWnd = Vision_Page_VisionCamera1Display.Handle
                    Start_Normal = True
                End If
            Else
                Start_Normal = False
            End If
        Else
            Start_Normal = False
        End If
        Return Start_Normal

    End Function

    ''' <summary>
    ''' Returns True when the current index is valid and its camera is connected. Whatever
    ''' Stop_Vision_Camera does is not reflected in the result, and neither parameter is read.
    ''' </summary>
    Private Function Vision_Stop_Play(ByVal Vision_Name As String, ByVal Vision_Act_Type As Integer) As Boolean
        Dim Stop_Normal As Boolean
        Dim Is_Index_Good As Boolean
        Dim Is_Connected As Boolean

        Is_Index_Good = False

        If Current_Pset_Device_Index > -1 Then
            Is_Index_Good = True
        End If

        If Is_Index_Good = True Then
            Is_Connected = Vision_Connected_Status(Current_Pset_Device_Index)
            If Is_Connected = True Then
                Stop_Vision_Camera(Vision(Current_Pset_Device_Index))
                Stop_Normal = True
            Else
                Stop_Normal = False
            End If
        Else
            Stop_Normal = False
        End If
        Return Stop_Normal

    End Function

    ''' <summary>
    ''' Returns True only when the index is valid, the camera is connected, and
    ''' Save_Pic_Vision_Camera returns a value equal to ErrCode.ERR_OK. Vision_Name is not read.
    ''' </summary>
    Private Function Vision_Save_Image(ByVal Vision_Name As String, ByVal File_Name As String) As Boolean
        Dim Save_Normal As Boolean
        Dim Is_Index_Good As Boolean
        Dim Is_Connected As Boolean
        Dim Result As String

        Is_Index_Good = False

        If Current_Pset_Device_Index > -1 Then
            Is_Index_Good = True
        End If

        If Is_Index_Good = True Then
            Is_Connected = Vision_Connected_Status(Current_Pset_Device_Index)
            If Is_Connected = True Then
                Result = Vision(Current_Pset_Device_Index).Save_Pic_Vision_Camera(File_Name)
                If Result = ErrCode.ERR_OK Then
                    Save_Normal = True
                Else
                    Save_Normal = False
                End If
            Else
                Save_Normal = False
            End If
        Else
            Save_Normal = False
        End If
        Return Save_Normal

    End Function


#End Region

#Region "Audio"
    ''' <summary>
    ''' Only Audio_Type 0 creates an Audio object. The status handler is attached before Start_Work
    ''' so that codes raised during startup are received.
    ''' </summary>
    Private Sub Start_Audio(ByVal Index As Integer)
        Dim Audio_Type As Integer

        Audio_Type = Me.Audio_Type(Index)
        If Audio_Type = 0 Then
            Me.Audio(Index) = New Audio(Me.Audio_Name(Index), Me.Audio_Type(Index), Me.Audio_Properties(Index), Index, False)

            AddHandler Me.Audio(Index).CodeChangedEvent, AddressOf Audio_CodeChangeCatched

            Me.Audio(Index).Start_Work()
        End If

    End Sub

    ''' <summary>
    ''' Code 1 sets the connected flag, codes 2 and 3 clear it, and any other code leaves it as it
    ''' was.
    ''' </summary>
    Private Sub Audio_CodeChangeCatched(ByVal c As Integer, ByVal Device_Name As String, ByVal Device_Index As Integer)

        Select Case c
            Case 1 'Audio Connected

                Audio_Connected_Status(Device_Index) = True
            Case 2 'Audio Wrong
                Audio_Connected_Status(Device_Index) = False
            Case 3 'Audio Disconnected
                Audio_Connected_Status(Device_Index) = False

        End Select

    End Sub

    ''' <summary>
    ''' Play_File runs only while the device is flagged connected. Any exception during playback is
    ''' caught and dropped, so a failed play is silent to the caller.
    ''' </summary>
    Private Sub Audio_Play(ByVal Index As Integer, ByVal ID As UShort)
        Dim Audio_Status As Boolean

        Try
            Audio_Status = Me.Audio_Connected_Status(Index)  '中间变量
            Select Case Audio_Status
                Case True
                    Me.Audio(Index).Play_File(ID)
            End Select
        Catch ex As Exception
        End Try

    End Sub
#End Region


End Class
