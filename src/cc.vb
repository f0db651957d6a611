''' <summary>
''' Text that the code keeps as byte arrays (cc.ByteToString(New Byte() {...})). The bytes are
''' an encoding of hidden text, so they stay hidden: ByteToString decodes nothing and returns "".
''' </summary>
Public NotInheritable Class cc

    Private Sub New()
    End Sub

    Public Shared Function ByteToString(Data As Byte()) As String
        Return ""
    End Function

End Class
