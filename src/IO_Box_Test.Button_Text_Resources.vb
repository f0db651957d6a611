Partial Public Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

#Region "按鈕文字的資源鍵"
    ''' <summary>
    ''' 輸出按鈕文字的資源鍵(與Output1及全部輸出按鈕用的鍵相同)
    ''' </summary>
    Private NotInheritable Class SR
        ''' <summary>
        ''' These are resource keys, not captions. rm.GetString turns them into the texts shown on
        ''' the buttons.
        ''' </summary>
        Public Const Output_Caption As String = "Output_ON_Button"
        Public Const Defeasance_Caption As String = "Output_OFF_Button"
    End Class

    ''' <summary>
    ''' 語言文字表: 依鍵從本視窗的資源取文字, 找不到時傳回鍵本身
    ''' </summary>
    Private NotInheritable Class LanguageDataSet
        Public Shared ReadOnly words As New Words_Table

        Public NotInheritable Class Words_Table
            ''' <summary>
            ''' Looks up resources named after the full type name of IO_Box_Test, in that type's own
            ''' assembly.
            ''' </summary>
            Private ReadOnly Words_rm As New System.Resources.ResourceManager(GetType(IO_Box_Test).FullName, GetType(IO_Box_Test).Assembly)

            Public Function GetWordsData(ByVal Key As String) As String
                Dim Text As String = Nothing
                ' An exception here, such as a missing resource set, is swallowed and treated like
                ' a missing entry.
                Try
                    Text = Words_rm.GetString(Key)
                Catch ex As Exception
                End Try
                ' Null or empty text falls back to the key. For example,
                ' GetWordsData("Output_ON_Button") returns "Output_ON_Button" when no entry
                ' exists.
                If String.IsNullOrEmpty(Text) Then
                    Return Key
                End If
                Return Text
            End Function
        End Class
    End Class
#End Region

    ''' <summary>
    ''' 比較按鈕文字與狀態文字: 相同時傳回0(同String.Compare)
    ''' </summary>
    Private Function SMT_System_Read_PLC_Read_Address_Type(ByVal Address_Name As String, ByVal State_Text As String, ByVal Ignore_Case As Boolean) As Integer
        ' Passing False for Ignore_Case makes the comparison case-sensitive. Any nonzero result
        ' means the two texts differ.
        Return String.Compare(Address_Name, State_Text, Ignore_Case)
    End Function

End Class
