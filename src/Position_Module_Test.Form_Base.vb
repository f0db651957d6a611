Imports System.IO.Ports
Imports DevExpress.Charts.Model
Imports DevExpress.XtraEditors
Imports System.CodeDom.Compiler
Partial Public Class Position_Module_Test
    Inherits DevExpress.XtraEditors.XtraForm

End Class
