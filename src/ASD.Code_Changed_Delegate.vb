' Declares, inside the partial ASD class, a delegate type for handlers that receive an integer
' code along with a device's name and index.
Imports System.IO.Ports
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting.Native
Imports HslCommunication.Core
Imports HslCommunication.Profinet.Melsec
Imports TELVIRIX_Logger
Partial Public Class ASD
    Implements IDisposable

#Region " Declarations "

    ''' <summary>
    ''' Any handler bound to this delegate must be a Sub taking an Integer, a String and an Integer,
    ''' in that order.
    ''' </summary>
    Public Delegate Sub CodeChangedHandler(Code As Integer, Device_Name As String, Device_Index As Integer)

#End Region


#Region "Background Worker - Send_Bolt"

#End Region


End Class
