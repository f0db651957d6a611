' Stores a position module's code and, on every assignment, notifies listeners through
' CodeChanged, passing the new code, the current Output_Value array and Position_Module_Index.
Imports System.IO.Ports
Imports HslCommunication.Core
Imports HslCommunication.ModBus
Imports System.Threading

Partial Public Class Position_Module
    Implements IDisposable

    ' 宣告一個設備編號
    ' 宣告介面所定義的屬性變數

    Public Delegate Sub CodeChangedHandler(code As Integer, Output_Value() As Integer, Device_Index As Integer)

    Public Property code As Integer
        Get
            Return m_code
        End Get
        Set(value As Integer)
            ' The value is stored before the event is raised, so handlers reading code see it; no
            ' equality check, so reassigning the same value still fires CodeChanged.
            m_code = value
            '呼叫事件
            RaiseEvent CodeChanged(code, Output_Value, Position_Module_Index)
        End Set
    End Property
End Class
