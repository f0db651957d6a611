' Detects whether another copy of this same executable is already running for the current Windows
' user. A cheap process-name count screens first, then a WMI query on the exact executable path
' checks each match's owner. A second same-user match shows a message in the language chosen by
' Language_Type and returns True.
Imports System.Data.SQLite
Imports System.Management
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Imports DevExpress.Skins
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Net.Mail
Imports TELVIRIX.Measure_Module
Imports TELVIRIX.Machine_Module
Imports System.Management.ManagementClass
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.CompilerServices
Imports Newtonsoft.Json

Partial Module Program

#Region "BackgroundWorker - Результаты"

#End Region


#Region "BackgroundWorker - Временные результаты"

#End Region

    Public Function PrevInstance() As Boolean
        Try

            Dim Current_Process As Process = Process.GetCurrentProcess

            ' UBound gives the highest index, so a value above 0 means at least two processes
            ' share this name, the current one included.
            If UBound(Process.GetProcessesByName(Current_Process.ProcessName)) > 0 Then
                ' Backslashes and single quotes are escaped so the path stays a valid WQL string
                ' literal.
                Dim Ser As ManagementObjectSearcher =
                New ManagementObjectSearcher("Select * FROM Win32_Process WHERE ExecutablePath='" _
                & Current_Process.MainModule.FileName.Replace("\", "\\").Replace("'", "\'") & "'")
                Dim queryCollection As ManagementObjectCollection = Ser.Get()
                Dim mObject As ManagementObject
                Dim Messsage() As String
                Dim Current_Count As Integer = 0
                For Each mObject In queryCollection
                    ' GetOwner fills this two-slot array with user name and domain, and slot 0
                    ' holds the user name.
                    Messsage = New String(1) {}
                    mObject.InvokeMethod("GetOwner", Messsage)
                    If Messsage(0) = Environment.UserName Then
                        Current_Count += 1
                        ' The count includes this process, so a second match means another
                        ' instance exists.
                        If Current_Count > 1 Then
                            If Language_Type = 0 Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("Приложение УЖЕ запущено.. !")
                            ElseIf Language_Type = 1 Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("Program IS ALREADY running.. !")
                            End If
                            Return True
                        End If
                    End If
                Next
            End If
            Return False
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString)
            ' Any failure is reported and treated as "already running".
            Return True
        End Try
    End Function

End Module
