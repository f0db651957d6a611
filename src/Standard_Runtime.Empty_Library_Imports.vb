Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTab
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports HslCommunication
Imports HslCommunication.LogNet
Imports HslCommunication.ModBus
Imports InTheHand.Net.Sockets
Imports Microsoft
Imports Newtonsoft
Imports Newtonsoft.Json.Linq
Imports Sygole
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Net.Sockets
Imports System.Resources
Imports System.Threading

Partial Public Class Standard_Runtime
    Inherits XtraForm



End Class
