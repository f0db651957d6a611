Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' More settings the code reads, beside those of Settings.Designer.vb. Their defaults are here and in
    ''' app.config.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings

#Region "Database connection pieces"
        ''' <summary>The start of an SQLite connection string ("Data Source=" &amp; file).</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=")>
        Public ReadOnly Property Seperator() As String
            Get
                Return CType(Me("Seperator"), String)
            End Get
        End Property

        ''' <summary>The end of an SQLite connection string.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute(";Version=3;")>
        Public ReadOnly Property SQLite_Connection_Str() As String
            Get
                Return CType(Me("SQLite_Connection_Str"), String)
            End Get
        End Property

        ''' <summary>Open_Connection &amp; Settings_Path &amp; Close_Connection: the device database.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=")>
        Public ReadOnly Property Open_Connection() As String
            Get
                Return CType(Me("Open_Connection"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("\Controller.db;Version=3;")>
        Public ReadOnly Property Close_Connection() As String
            Get
                Return CType(Me("Close_Connection"), String)
            End Get
        End Property
#End Region

#Region "Temporary job data"
        ''' <summary>The temporary job-process database below Data_Path.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("\Temp_Job_Process_Detail.db")>
        Public ReadOnly Property Temporary_DB_Name() As String
            Get
                Return CType(Me("Temporary_DB_Name"), String)
            End Get
        End Property

        ''' <summary>The empty template of the temporary database, in the current folder.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("\Data_Empty.db")>
        Public ReadOnly Property Data_Empty_DB_Name() As String
            Get
                Return CType(Me("Data_Empty_DB_Name"), String)
            End Get
        End Property

        ''' <summary>Reads every temporary job-process row.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("SELECT * FROM Job_Process_Detail")>
        Public ReadOnly Property Temporary_All_Job_Process_Data_Finish() As String
            Get
                Return CType(Me("Temporary_All_Job_Process_Data_Finish"), String)
            End Get
        End Property

        ''' <summary>Stores one temporary job-process row: 29 positional values.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("INSERT INTO Job_Process_Detail VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)")>
        Public ReadOnly Property Temporary_Job_Process_Detail() As String
            Get
                Return CType(Me("Temporary_Job_Process_Detail"), String)
            End Get
        End Property

        ''' <summary>Creates the protocol module table (name, type, communication parameter, properties).</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("CREATE TABLE IF NOT EXISTS Protocol (Name TEXT, Type TEXT, Communication_Parameter TEXT, Properties TEXT)")>
        Public ReadOnly Property Add_Protocol_Data_Table() As String
            Get
                Return CType(Me("Add_Protocol_Data_Table"), String)
            End Get
        End Property
#End Region

#Region "Log folders"
        ''' <summary>The log folder of the count confirmation; empty falls back to .\Log.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Log_Path() As String
            Get
                Return CType(Me("Log_Path"), String)
            End Get
        End Property

        ''' <summary>The project folder below the start-up folder (StartupPath\ProjectSetting LogsPath yyyyMM).</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property ProjectSetting() As String
            Get
                Return CType(Me("ProjectSetting"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Log\")>
        Public ReadOnly Property LogsPath() As String
            Get
                Return CType(Me("LogsPath"), String)
            End Get
        End Property
#End Region

#Region "Device state"
        ''' <summary>Whether the position module is connected (the test screen clears it on a lost link).</summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Position_Module_Connected() As Boolean
            Get
                Return CType(Me("Position_Module_Connected"), Boolean)
            End Get
            Set
                Me("Position_Module_Connected") = Value
            End Set
        End Property
#End Region

#Region "Built-in accounts"
        ''' <summary>The built-in account of the login window (its name, any case).</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("administrator")>
        Public ReadOnly Property Login_Account_Name() As String
            Get
                Return CType(Me("Login_Account_Name"), String)
            End Get
        End Property

        ''' <summary>The password of the login window's built-in account.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1234")>
        Public ReadOnly Property Login_Account_Password() As String
            Get
                Return CType(Me("Login_Account_Password"), String)
            End Get
        End Property

        ''' <summary>The built-in account of the task login.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("admin")>
        Public ReadOnly Property Task_Login_Account_Name() As String
            Get
                Return CType(Me("Task_Login_Account_Name"), String)
            End Get
        End Property

        ''' <summary>The password of the task login's built-in account.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("admin")>
        Public ReadOnly Property Task_Login_Account_Password() As String
            Get
                Return CType(Me("Task_Login_Account_Password"), String)
            End Get
        End Property

        ''' <summary>The built-in account of the count confirmation's permission check.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Manager")>
        Public ReadOnly Property Count_Confirm_Account_Name() As String
            Get
                Return CType(Me("Count_Confirm_Account_Name"), String)
            End Get
        End Property

        ''' <summary>The password of the count confirmation's built-in account.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Great@123")>
        Public ReadOnly Property Count_Confirm_Account_Password() As String
            Get
                Return CType(Me("Count_Confirm_Account_Password"), String)
            End Get
        End Property
#End Region

    End Class

End Namespace
