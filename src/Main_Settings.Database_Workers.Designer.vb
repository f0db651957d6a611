Imports System.ComponentModel

Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents Local_Database_Connect_Test_BackgroundWorker As ComponentModel.BackgroundWorker
    Friend WithEvents Read_TableName_BackgroundWorker As ComponentModel.BackgroundWorker
End Class
