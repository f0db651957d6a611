Imports System.Timers
Imports DevExpress.XtraEditors
Imports InTheHand.Net
Imports Sygole.HFReader
Imports System.Windows.Forms
Imports HslCommunication

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

End Class
