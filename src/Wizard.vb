' Partial form class for a configuration wizard: this part declares the state the wizard works on
' and disposes of the designer's component container. It holds file paths, factory and plant
' names, one DataTable per configuration category (users, devices, tools, stations, jobs, steps,
' databases and more), account names and passwords, station options and local and remote database
' connection settings. A BackgroundWorker field for saving the configuration to a database is
' declared WithEvents, with an array of Boolean completion flags beside it. Wizard_Status is the
' only Public field, so it is the one value code outside the class can read or set directly.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is True only when Dispose is called explicitly, not during finalization, so
        ' the container's managed components are released only then; AndAlso skips the call when
        ' no container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form always runs its own cleanup, whichever path was taken, and only after this
        ' class's components are released.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The three paths are plain strings, so nothing here checks that they exist or end with a
    ''' separator.
    ''' </summary>
    Dim Settings_Path As String                                                                                                                     '配置文件路径
    Dim Data_Path As String                                                                                                                         '数据文件路径
    Dim Pic_Path As String                                                                                                                          '图片文件路径

    ''' <summary>
    ''' Declared as an array of PictureEdit controls, so the field is Nothing until an array is
    ''' assigned, and each element is Nothing until a control is placed in it.
    ''' </summary>
    Dim PictureEdit_Overview As DevExpress.XtraEditors.PictureEdit()                                                                                '定义一个拍照控件

    ''' <summary>
    ''' Factory and plant names default to Nothing, not an empty string, until they are assigned.
    ''' </summary>
    Dim Factory_Name As String                                                                                                                      '工厂名称
    Dim Plant_Name As String                                                                                                                        '车间名称

    ''' <summary>
    ''' Each DataTable field stays Nothing until a table is assigned, so any read before that gets a
    ''' null reference; the tables are separate objects with no shared schema declared here.
    ''' </summary>
    Dim User_DataTable As DataTable                                                                                                                 '定义数据表
    Dim Device_DataTable As DataTable
    Dim Tool_DataTable As DataTable
    Dim Barcode_Scanner_DataTable As DataTable
    Dim Card_Reader_DataTable As DataTable
    Dim IO_Box_DataTable As DataTable
    Dim General_Input_Serial_DataTable As DataTable
    Dim General_Output_Serial_DataTable As DataTable
    Dim Position_Module_DataTable As DataTable
    Dim Tower_Light_DataTable As DataTable
    Dim Measure_Module_DataTable As DataTable
    Dim Station_DataTable As DataTable
    Dim Pset_DataTable As DataTable
    Dim Barcode_DataTable As DataTable
    Dim Hotspot_DataTable As DataTable
    Dim Job_DataTable As DataTable
    Dim Step_DataTable As DataTable
    Dim Remote_DataBase_DataTable As DataTable
    Dim Local_DataBase_DataTable As DataTable
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on this worker be attached automatically;
    ''' assigning a new worker to the field moves those handlers to it, and setting it to Nothing
    ''' detaches them.
    ''' </summary>
    Dim WithEvents Store_Database_BackgroundWorker As System.ComponentModel.BackgroundWorker                                                       '定义一个保存配置到数据库的后台线程

    ''' <summary>
    ''' The administrator and operator credentials are held as plain strings in memory for the life
    ''' of the form.
    ''' </summary>
    Dim Admin_Name As String                                                                                                                        '管理员账号
    Dim Admin_Password As String                                                                                                                    '管理员密码
    Dim Operator_Name As String                                                                                                                     '操作员账号
    Dim Operator_Password As String                                                                                                                 '操作员密码

    ''' <summary>
    ''' The station name is a string, while the start-select, login, barcode-check, order, language,
    ''' troubleshooting, main-view and multi-user settings below are Integer codes, each defaulting
    ''' to 0 until assigned.
    ''' </summary>
    Dim Station_Name As String                                                                                                                      '站号
    Dim Station_Start_Select_Mode As Integer                                                                                                        '工站选择开始模式
    ''' <summary>
    ''' Device settings are stored as strings next to their Integer mode, so a mode and the device
    ''' it names are two separate fields that have to be set together.
    ''' </summary>
    Dim Station_Start_Select_Device As String                                                                                                       '工站开始选择登入设备
    Dim Station_Login_Mode As Integer                                                                                                               '工站登入模式
    Dim Station_Login_Device As String                                                                                                              '工站登入设备
    Dim Station_Barcode_Check_Mode As Integer                                                                                                       '条码校验模式
    Dim Station_Order_Mode As Integer                                                                                                               '工单模式
    Dim Station_Language_Type As Integer                                                                                                            '工站选择语言
    Dim Station_Tower_Light_Device As String                                                                                                        '工站三色灯设备
    Dim Station_TroubleShooting_Mode As Integer                                                                                                     '故障排查模式
    Dim Station_Logo As String                                                                                                                      '工站Logo
    ''' <summary>
    ''' Both reserve counts are Integer and default to 0.
    ''' </summary>
    Dim Station_Login_Information_Reserve As Integer                                                                                                '登入信息保留个数
    Dim Station_Main_View As Integer                                                                                                                '工站主界面
    Dim Station_Job_Information_Reserve As Integer                                                                                                  '作业信息保留个数
    Dim Station_Multi_User As Integer                                                                                                               '多用户登入


    ''' <summary>
    ''' Default_Job is an Integer and defaults to 0 until set.
    ''' </summary>
    Dim Default_Job As Integer                                                                                                                      '默认Job
    ''' <summary>
    ''' Local and remote database settings form matching groups: an Integer type code followed by
    ''' address, name, user name and password strings.
    ''' </summary>
    Dim Local_DataBase_Type As Integer                                                                                                              '本地数据库类型
    Dim Local_DataBase_Address As String                                                                                                            '本地数据库地址
    Dim Local_DataBase_Name As String                                                                                                               '本地数据库名称
    Dim Local_DataBase_User_Name As String                                                                                                          '本地数据库账号
    Dim Local_DataBase_User_Password As String                                                                                                      '本地数据库密码
    Dim Remote_DataBase_Type As Integer                                                                                                             '远程数据库类型
    Dim Remote_DataBase_Address As String                                                                                                           '远程数据库地址
    Dim Remote_DataBase_Name As String                                                                                                              '远程数据库名称
    Dim Remote_DataBase_User_Name As String                                                                                                         '远程数据库账号
    Dim Remote_DataBase_User_Password As String                                                                                                     '远程数据库密码
    ''' <summary>
    ''' The extra remote configuration and the Web API address are free-form strings with no format
    ''' enforced by the declaration.
    ''' </summary>
    Dim Remote_Addition_Data As String                                                                                                              '远程配置信息
    Dim Remote_WebAddress As String                                                                                                                 '远程WebAPi地址

    '定义保存进度
    Dim Store_Signal() As Boolean                                                                                                                   '定义一个保存结束标志位

    ''' <summary>
    ''' Being Public, this progress value can be read and changed from outside the form without
    ''' going through a property.
    ''' </summary>
    Public Wizard_Status As Integer                                                                                                                 '定义一个进度

    ''' <summary>
    ''' A Boolean defaults to False, so no step creation counts as running until the flag is set.
    ''' </summary>
    Dim Step_Create_In_Progress As Boolean                                                                                                          '定义一个保存正在执行标志位

    ''' <summary>
    ''' The default printer name is only a string here, so nothing checks that such a printer is
    ''' installed.
    ''' </summary>
    Dim Default_Printer_Name As String                                                                                                              '默认打印机配置

    ''' <summary>
    ''' The ResourceManager is Nothing until assigned, so localized strings can only be looked up by
    ''' name after it has been created.
    ''' </summary>
    Dim rm As System.Resources.ResourceManager                                                                                                      '定义多语言资源
End Class
