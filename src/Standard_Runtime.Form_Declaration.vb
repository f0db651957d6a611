Imports resource = TELVIRIX.My.Resources.Language
Imports DevExpress.XtraRichEdit.API.Native
Imports MyHotspot
Imports Vision_Inspection
Imports DevExpress.Utils
Imports System.Management
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


End Class
