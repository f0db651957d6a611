''' <summary>Reading helpers shared by the settings window and the runtime.</summary>
Public Module Database_Functions

    ''' <summary>
    ''' Fills Data_Set from the adapter's query. When the query fails (a missing table, for example), the
    ''' connection is disposed before the error goes on, so a failed read leaves no connection open.
    ''' </summary>
    Public Sub Fill_Or_Dispose(Adapter As System.Data.SQLite.SQLiteDataAdapter, Data_Set As DataSet, Connection As System.Data.SQLite.SQLiteConnection)
        Try
            Adapter.Fill(Data_Set)
        Catch
            Connection.Dispose()
            Throw
        End Try
    End Sub

End Module
