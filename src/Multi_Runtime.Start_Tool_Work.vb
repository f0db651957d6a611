' Multi_Runtime's Start_Tool_Work, through the shared tool driver loader in Tool_Driver_Loader.vb.
Partial Public Class Multi_Runtime

    ''' <summary>
    ''' Starts the tool at place t as Standard_Runtime does: loads its driver (by its tool type),
    ''' joins the driver's events to Tool_(t+1)_*_Event and keeps it in Tool_Object(t). A sub tool
    ''' shares the channel of the main tool at Main_Tool_Index.
    ''' </summary>
    Private Sub Start_Tool_Work(ByVal t As Integer, ByVal Is_Sub_Tool As Boolean, ByVal Main_Tool_Index As Integer)
        Dim Settings() As Object = {Tool_Name(t), Tool_ID(t), Tool_Type(t), Tool_Serial(t), Tool_Communication_Parameter(t),
                                    Tool_Tightening_Mode(t), Tool_Torque_Curve_Mode(t), Tool_Enable_Mode(t), Tool_Starting_Conditions(t),
                                    Tool_Last_Tightening_ID(t), t, Is_Sub_Tool, Main_Tool_Index, Log_Path}
        Try
            Tool_Object(t) = Tool_Driver_Loader.Create_Tool_Driver(Tool_Type(t), Settings)
        Catch ex As Exception
            Tool_Object(t) = Nothing
        End Try
        If Tool_Object(t) Is Nothing Then Exit Sub
        Tool_Driver_Loader.Join_Tool_Events(Tool_Object(t), Me, t)
        Try
            Tool_Object(t).Start_Work()
        Catch ex As Exception
        End Try
    End Sub

End Class
