' Loads one user record into an edit form and can fill its card number from a card reader. The
' constructor copies the user and card reader tables and sets whether Delete is enabled. The Load
' handler then fills the fields and boxes from the row whose User_ID equals UID. When the single
' card reader row has type 2, it also starts a reader whose CodeChanged events put the card number
' into the card box on the form's thread. The row readers turn one DataRow into a string array,
' and return {""} when the table does not hold exactly one matching row. The two _Exist checks
' look up a name or card number, and a match on the edited user's own ID does not count as a
' duplicate.
Imports DevExpress.XtraTreeList.Nodes
Imports System.Data.SQLite

Partial Public Class Main_User_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Store_Database_BackgroundWorker As New System.ComponentModel.BackgroundWorker

    'ตัวแปร
    Public User_Old_Name As String = ""
    Public User_Name As String = ""
    Private User_Password As String = ""
    Private User_Password_Again As String = ""
    Private User_Card_No As String = ""
    Private User_Type As String = ""
    Private User_Level As Integer = 0
    Private User_CN_Name As String = ""
    Private User_Module_Enable As String = ""
    Private User_Module_Display As String = ""
    Private Settings_Type As Integer = 0
    Public User_Result As Integer = 0 'ผลลัพธ์ในการบอกว่า มีการเปลี่ยนแปลงข้อมูลหรือไม่
    Private Card_Reader_Type As Integer = 0

    Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".register", System.Reflection.Assembly.GetExecutingAssembly())

    Public Sub New(ByVal Settings_Type As Integer, ByVal UID As Integer, ByVal User_DataTable As DataTable, ByVal Card_Reader_DataTable As DataTable)

        ' การเรียกใช้นี้จำเป็นสำหรับตัวออกแบบ.
        InitializeComponent()

        ' เพิ่มการเตรียมการใดๆ ต่อจาก InitializeComponent().
        Me.Settings_Type = Settings_Type
        Me.UID = UID
        ' Copies are kept, so edits to these tables inside the form do not change the caller's
        ' tables.
        Me.User_DataTable = User_DataTable.Copy 'ถ่ายเอาข้อมูลมาจาก ตารางข้อมูลของหน้าหลักมา copy ไว้
        Me.Card_Reader_DataTable = Card_Reader_DataTable.Copy 'ถ่ายเอาข้อมูลมาจาก ตารางข้อมูลของหน้าหลักมา copy ไว้

        ' A Settings_Type of 0 disables Delete and 1 enables it; any other value leaves the button
        ' as the designer set it.
        Select Case Settings_Type
            Case 0
                Delete_SimpleButton.Enabled = False
            Case 1
                Delete_SimpleButton.Enabled = True
        End Select

    End Sub

    Private Sub Main_User_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '====================================
        'อ่านข้อมูลที่เคยตั้งค่าไว้จาก Database และแสดงไว้ใน Textbox
        '====================================
        Display_User_Data(User_DataTable, UID)

        'โหลดเครื่องอ่านบัตรประชาชน
        Dim Card_Reader_Data() As String = Read_Card_Reader_Data_From_DT(Card_Reader_DataTable)
        ' An empty element 0 means the card reader table did not have exactly one row, so no
        ' reader is set up.
        If Card_Reader_Data(0) <> "" Then

            'กำหนด Card_Reader_Type
            Card_Reader_Type = CInt(Card_Reader_Data(1))

            If Card_Reader_Data(2) <> "" Then

                ' Only type 2 creates and starts a reader here; other types just record
                ' Card_Reader_Type.
                Select Case Card_Reader_Type
                    Case 2

                        ' Any failure while constructing or starting the reader is swallowed, and
                        ' the form still opens without card input.
                        Try
                            ' Passes columns 0 to 10 by position and converts columns 1, 3 and 9
                            ' to Integer, so the column order of the card reader table must match
                            ' this constructor.
                            Card_Reader = New Card_Reader(Card_Reader_Data(0), CInt(Card_Reader_Data(1)), Card_Reader_Data(2), CInt(Card_Reader_Data(3)), Card_Reader_Data(4), Card_Reader_Data(5), Card_Reader_Data(6), Card_Reader_Data(7), Card_Reader_Data(8), CInt(Card_Reader_Data(9)), Card_Reader_Data(10), False)
                            AddHandler Card_Reader.CodeChanged, AddressOf Card_Reader_CodeChangeCatched  'CodeChanged เป็น event    Card_Reader_CodeChangeCatched เป็น handler
                            Card_Reader.Start()
                        Catch ex As Exception
                        End Try

                End Select

            End If

        End If

        '====================================
        'กำหนดขนาดของ Form
        '====================================
        Me.Width = 465
        Me.Height = 530

    End Sub

    Private Sub Card_Reader_CodeChangeCatched(ByVal Return_Code As Integer, ByVal card_no As String)

        ' Codes 1, 2 and 3 are accepted but ignored; only code 10 delivers a card number.
        Select Case Return_Code
            Case 1
            Case 2
            Case 3
            Case 10 'อ่านบัตรสำเร็จ

                ' Stored before BeginInvoke so that Card_Reader_Done, running later on the form's
                ' thread, reads this number.
                Card_Reader_No = card_no

                'เหตุการณ์ที่เกิดขึ้น หลังจากอ่านบัตรเสร็จแล้ว
                ' The reader raises CodeChanged on its own thread; Card_Reader_Done is handed to
                ' the form's thread, as the other card reader screens do.
                Me.BeginInvoke(New EventHandler(AddressOf Card_Reader_Done))

        End Select

    End Sub

    ''' <summary>
    ''' Writes the card only while the box is enabled, and updates User_Card_No too so the field and
    ''' the box stay equal.
    ''' </summary>
    Private Sub Card_Reader_Done(sender As Object, e As EventArgs)

        'ในกรณีที่ช่องรหัสบัตรเปิดใช้งานอยู่
        If Card_No_TextEdit.Enabled Then

            'ใส่บัตรลงในช่อง Text Box รหัสบัตร
            Card_No_TextEdit.Text = Card_Reader_No
            User_Card_No = Card_Reader_No

        End If

    End Sub

    'อ่านขัอมูลจาก DataTable
    Private Function Read_User_Data_From_DT(ByVal table As DataTable, ByVal UID As Integer) As String()

        ' For UID 5 the filter is "User_ID=5".
        Dim User_Data_Row() As DataRow = table.Select("User_ID=" & UID.ToString) 'อ่านข้อมูลของ UID ที่ต้องการ

        Dim Read_User_Data() As String

        ' Zero rows, or two or more rows, both give the one-element array {""}.
        If User_Data_Row.Length = 1 Then 'มีข้อมูลอยู่แค่ 1 แถว (ควรจะมีแค่ 1 แถวเท่านั้น)

            ReDim Read_User_Data(User_Data_Row(0).ItemArray.Length - 1)

            For i As Integer = 0 To User_Data_Row(0).ItemArray.Length - 1 'ถ่ายเอาข้อมูลใน DataRow ไปไว้ใน String Array

                ' DBNull values become "", so an empty first column looks the same to callers as
                ' "no row found".
                Read_User_Data(i) = User_Data_Row(0).ItemArray(i).ToString

            Next

        Else 'ไม่มีข้อมูลอยู่เลย (เกิดความผิดพลาด ???)

            ReDim Read_User_Data(0)
            Read_User_Data(0) = ""

        End If

        'คืนค่าข้อมูลออกไป
        Return Read_User_Data

    End Function

    'อ่านขัอมูลจาก DataTable
    Private Function Read_Card_Reader_Data_From_DT(ByVal table As DataTable) As String()

        ' Select() without a filter returns every row, so only a table of exactly one row gives
        ' real data.
        Dim Card_Reader_Data_Row() As DataRow = table.Select()

        Dim Read_User_Data() As String

        If Card_Reader_Data_Row.Length = 1 Then 'มีข้อมูลอยู่แค่ 1 แถว (ควรจะมีแค่ 1 แถวเท่านั้น)

            ReDim Read_User_Data(Card_Reader_Data_Row(0).ItemArray.Length - 1)

            For i As Integer = 0 To Card_Reader_Data_Row(0).ItemArray.Length - 1 'ถ่ายเอาข้อมูลใน DataRow ไปไว้ใน String Array

                Read_User_Data(i) = Card_Reader_Data_Row(0).ItemArray(i).ToString

            Next

        Else 'ไม่มีข้อมูลอยู่เลย (เกิดความผิดพลาด ???)

            ReDim Read_User_Data(0)
            Read_User_Data(0) = ""

        End If

        'คืนค่าข้อมูลออกไป
        Return Read_User_Data

    End Function

    'ตรวจสอบ User_Name ว่าซ้ำกันแล้วหรือยัง ถ้าซ้ำกันแล้วคืนค่าเป็น True  ให้ตรวจสอบคำต่อไปว่าซ้ำจริงหรือไม่ ถ้าซ้ำกับของตัวเอง Return ให้มันเป็น False คือยอมได้
    Private Function Read_User_Name_Exist(ByVal table As DataTable, ByVal UID As Integer, ByVal User_Name As String) As Boolean

        'อ่านข้อมูลจาก DB
        Dim User_Data_Row() As DataRow = table.Select("User_Name=" & "'" & Replace(User_Name, "'", "''") & "'") 'อ่านข้อมูลของ User_Name ที่ต้องการ
        Dim Result As Boolean

        ' Only the first matching row is examined. A name such as ab'c is searched as 'ab''c'
        ' because single quotes are doubled in the filter.
        If User_Data_Row.Length > 0 Then 'ถ้ามีชื่อซ้ำ

            ' Column 0 is taken to be the user ID; it is compared with the UID argument passed in.
            If UID = CInt(User_Data_Row(0)(0)) Then 'ซ้ำกับของตัวเอง ให้อนุโลม

                Result = False

            Else

                Result = True

            End If

        Else 'ไม่ซ้ำ

            Result = False

        End If

        Return Result

    End Function

    'ตรวจสอบ User_Card_No ว่าซ้ำกันแล้วหรือยัง ถ้าซ้ำกันแล้วคืนค่าเป็น True  ให้ตรวจสอบคำต่อไปว่าซ้ำจริงหรือไม่ ถ้าซ้ำกับของตัวเอง Return ให้มันเป็น False คือยอมได้
    Private Function Read_User_Card_No_Exist(ByVal table As DataTable, ByVal User_Card_No As String) As Boolean

        'อ่านข้อมูลจาก DB
        If Trim(User_Card_No) = "" Or Trim(User_Card_No) = "" Then Return False

        ' A blank card number has already returned False, so an empty card never counts as a
        ' duplicate.
        Dim User_Data_Row() As DataRow = table.Select("User_Card_No=" & "'" & Replace(User_Card_No, "'", "''") & "'") 'อ่านข้อมูลของ Card_No ที่ต้องการ
        Dim Result As Boolean

        If User_Data_Row.Length > 0 Then 'ถ้ามีเลขบัตรซ้ำ

            ' Compares with the form's UID field rather than a parameter.
            If UID = CInt(User_Data_Row(0)(0)) Then 'เป็น UID เดียวกัน ให้อนุโลม

                Result = False

            Else

                Result = True

            End If

        Else 'ไม่ซ้ำ

            Result = False

        End If

        Return Result

    End Function

    Private Sub Display_User_Data(ByVal table As DataTable, ByVal UID As Integer)

        ' Reads from the User_DataTable field.
        Dim Data() As String = Read_User_Data_From_DT(User_DataTable, UID)

        ' When the row is missing, every field keeps its default of "" or 0 and the boxes stay as
        ' designed.
        If Data(0) <> "" Then 'DataTable มีข้อมูลอยู่แล้ว ให้แสดงข้อมูลนั้น

            User_Old_Name = Data(1)
            User_Name = Data(1)
            User_Password = Data(2)
            User_Password_Again = Data(2)
            User_Card_No = Data(3)
            User_Type = Data(4)
            ' Column 5 must hold integer text, or CInt throws.
            User_Level = CInt(Data(5))
            User_CN_Name = Data(6)
            Me.User_Module_Enable = Data(7)

            ' An 8-column row has no module display column, so it is cleared. A 9-column row
            ' supplies it in column 8. Any other length leaves the earlier value.
            Dim length As Integer = Data.Length
            Select Case length

                Case 8
                    Me.User_Module_Display = ""

                Case 9
                    Me.User_Module_Display = Data(8)

            End Select

            ' Only the text fields are shown here; level and the module strings stay in the fields
            ' only.
            Login_Name_TextEdit.Text = User_Name
            Login_Password_TextEdit.Text = User_Password
            Login_Password_Again_TextEdit.Text = User_Password_Again
            Card_No_TextEdit.Text = User_Card_No
            User_Type_ComboBoxEdit.Text = User_Type
            CN_Name_TextEdit.Text = User_CN_Name

        Else 'DataTable ไม่มีข้อมูล ให้แสดงค่าตั้งต้น

            'ไม่ทำอะไร

        End If

    End Sub

End Class
