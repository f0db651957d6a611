Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Resources
Imports System.Security.Policy
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraCharts.Designer.Native
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraRichEdit.Model
Imports System.Data.SqlClient
Imports MyHotspot
Imports OfficeOpenXml
Imports OfficeOpenXml.FormulaParsing.Excel.Functions
Imports OfficeOpenXml.FormulaParsing.Excel.Functions.DateTime
Imports OfficeOpenXml.Style.XmlAccess
Imports Sygole.HFReader
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraBars.Docking2010
Imports System.Data.SQLite
Imports DevExpress.XtraGrid
Imports System.Math
Imports DevExpress.XtraBars
Imports System.Management
Imports DevExpress.XtraBars.Docking
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.Common
Imports HslCommunication.Profinet.Omron
Imports FluentFTP
Imports Microsoft.VisualBasic.ApplicationServices
Imports HslCommunication

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The array stays Nothing until sized or assigned, so index only after that.
    ''' </summary>
    Private Barcode_Scanner As Barcode_Scanner : Private Position_Module() As Position_Module

    ''' <summary>
    ''' Any Sub that takes one String and returns nothing can be bound to this delegate, so calling
    ''' an instance passes the string on and gives no result back. Because it is nested as a Public
    ''' type in this form class, code outside the class names it as Multi_Runtime.wt. Calling an
    ''' instance that is still Nothing throws, so check for Nothing first.
    ''' </summary>
    Public Delegate Sub wt(dt As String)

End Class
