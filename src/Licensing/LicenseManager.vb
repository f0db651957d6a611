' Builds a machine fingerprint for licensing from the first baseboard, processor and disk drive
' reported by WMI, and serializes their properties to a byte array through a HardwareReport.
' Entries are added in the order mainboard, CPU, disk, so the output depends on that order as well
' as on the values. Two shared helpers turn a string into its SHA-256 digest: one returns the raw
' 32 bytes and the other passes them through BytesToString.
Imports TELVIRIX
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Text
Imports DevExpress.Data.ExpressionEditor
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.Utils
Imports DevExpress.Utils.Svg
Imports DevExpress.Utils.Text
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports HslCommunication
Imports HslCommunication.MQTT
Imports Vision_Inspection

Namespace Global.Licensing
Partial Friend NotInheritable Class LicenseManager

    ''' <summary>
    ''' A WMI value that is Nothing is stored as an empty string rather than skipped, so each entry
    ''' keeps the same keys. A WMI class with no instances adds no entry, except on the disk query
    ''' path.
    ''' </summary>
    Public Function GetHardwareInfo() As Byte()
        Dim sms As New HardwareReport
        Dim mc As Management.ManagementClass
        Dim moc As Management.ManagementObjectCollection

        'Tìm mainboard
        mc = New Management.ManagementClass("Win32_baseBoard")
        moc = mc.GetInstances()
        ' Only the first instance is read, because Exit For stops the loop after it. Further
        ' boards, CPUs or drives never affect the result.
        For Each p As Management.ManagementObject In moc
            Dim s_mainboard As New clsParam("Mainboard")
            If p.Properties("Caption").Value IsNot Nothing Then
                s_mainboard.Add("Caption", p.Properties("Caption").Value.ToString(), "")
            Else
                s_mainboard.Add("Caption", "", "")
            End If
            If p.Properties("Product").Value IsNot Nothing Then
                s_mainboard.Add("Product", p.Properties("Product").Value.ToString(), "")
            Else
                s_mainboard.Add("Product", "", "")
            End If
            If p.Properties("Name").Value IsNot Nothing Then
                s_mainboard.Add("Name", p.Properties("Name").Value.ToString(), "")
            Else
                s_mainboard.Add("Name", "", "")
            End If
            sms.Params.Add(s_mainboard)
            Exit For
        Next

        'Tìm tên CPU
        mc = New Management.ManagementClass("Win32_Processor")
        moc = mc.GetInstances()
        For Each p As Management.ManagementObject In moc
            Dim s_cpu As New clsParam("CPU")
            If p.Properties("Caption").Value IsNot Nothing Then
                s_cpu.Add("Caption", DirectCast(p.Properties("Caption"), Management.PropertyData).Value.ToString(), "")
            Else
                s_cpu.Add("Caption", "", "")
            End If
            sms.Params.Add(s_cpu)
            Exit For
        Next

        'Tìm tên Ổ đĩa, số sêri, số byte
        Try
            ' Each property read has its own Try. Indexing a missing value yields Nothing, and
            ' ToString on it throws, so that value simply stays empty. A Disk entry with three
            ' empty values is still added even when the query returns no drive.
            Dim searchResult As Management.ManagementObjectCollection = New Management.ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive").Get()
            Dim diskSize As String = ""
            Dim diskSerial As String = ""
            Dim diskCaption As String = ""
            For Each disk As Management.ManagementObject In searchResult.OfType(Of Management.ManagementObject)()
                Try
                    diskSize = disk("Size").ToString()
                Catch
                End Try
                Try
                    diskSerial = disk("SerialNumber").ToString()
                Catch
                End Try
                Try
                    diskCaption = disk("Caption").ToString()
                Catch
                End Try
                Exit For
            Next
            Dim s_disk As New clsParam("Disk")
            If diskCaption IsNot Nothing Then
                s_disk.Add("Caption", diskCaption, "")
            Else
                s_disk.Add("Caption", "", "")
            End If
            If diskSerial IsNot Nothing Then
                s_disk.Add("SerialNumber", diskSerial, "")
            Else
                s_disk.Add("SerialNumber", "", "")
            End If
            If diskSize IsNot Nothing Then
                s_disk.Add("Size", diskSize, "")
            Else
                s_disk.Add("Size", "", "")
            End If
            sms.Params.Add(s_disk)
        Catch
            ' Runs only if something in the query path throws. It reads the same WMI class by
            ' direct enumeration. Unlike the query path, it adds no Disk entry when no drive is
            ' found.
            mc = New Management.ManagementClass("Win32_DiskDrive")
            moc = mc.GetInstances()
            For Each p As Management.ManagementObject In moc
                Dim s_disk As New clsParam("Disk")
                If p.Properties("Caption").Value IsNot Nothing Then
                    s_disk.Add("Caption", p.Properties("Caption").Value.ToString(), "")
                Else
                    s_disk.Add("Caption", "", "")
                End If
                If p.Properties("SerialNumber").Value IsNot Nothing Then
                    s_disk.Add("SerialNumber", p.Properties("SerialNumber").Value.ToString(), "")
                Else
                    s_disk.Add("SerialNumber", "", "")
                End If
                If p.Properties("Size").Value IsNot Nothing Then
                    s_disk.Add("Size", p.Properties("Size").Value.ToString(), "")
                Else
                    s_disk.Add("Size", "", "")
                End If
                sms.Params.Add(s_disk)
                Exit For
            Next
        End Try

        ' Writes the collected entries through a StreamWriter over an in-memory stream and returns
        ' the buffer's contents.
        Dim stream As New IO.MemoryStream
        Dim writer As New IO.StreamWriter(CType(stream, IO.Stream))
        sms.WriteParam(writer)
        Return stream.ToArray()

    End Function
    Public Shared Function ComputeHashString(ByVal _message As Object) As String
        ' The argument must be a String at run time, because DirectCast throws
        ' InvalidCastException for any other type. The bytes come from GetTextEncoding, so the
        ' same text may hash differently if that encoding changes.
        Dim msg As Byte() = DirectCast(GetTextEncoding(), Encoding).GetBytes(DirectCast(_message, String))
        Dim mySHA256 As HashAlgorithm = Nothing
        ' If creating the CryptoServiceProvider implementation throws, the SHA256.Create factory
        ' is used instead. Both yield the same 32-byte digest for the same input.
        Try
            mySHA256 = New SHA256CryptoServiceProvider()
        Catch
            mySHA256 = SHA256.Create()
        End Try
        Dim hash As Byte() = mySHA256.ComputeHash(msg)
        ' Returns the digest as text through BytesToString. It equals the result of ComputeHash
        ' for the same input only after that conversion.
        Return CStr(BytesToString(hash))
    End Function
    ''' <summary>
    ''' Uses the same encoding and the same provider fallback as ComputeHashString, but returns the
    ''' raw 32-byte digest unconverted.
    ''' </summary>
    Public Shared Function ComputeHash(ByVal _message As Object) As Byte()
        Dim msg As Byte() = DirectCast(GetTextEncoding(), Encoding).GetBytes(DirectCast(_message, String))
        Dim mySHA256 As HashAlgorithm = Nothing
        Try
            mySHA256 = New SHA256CryptoServiceProvider()
        Catch
            mySHA256 = SHA256.Create()
        End Try
        Return mySHA256.ComputeHash(msg)
    End Function

End Class
End Namespace
