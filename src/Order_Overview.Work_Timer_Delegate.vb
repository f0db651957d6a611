Partial Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Nested delegate type matching any Sub that takes no arguments.
    ''' </summary>
    Public Delegate Sub My_Delegate_Work_Timer()
End Class
