' Stand-in for the maker's POS database helper POSMySQL.POSControl.CDBUtil, which is not to be had.
Namespace POSMySQL.POSControl
    Public Class CDBUtil
        ''' <summary>Runs a query on the connection and returns its rows.</summary>
        Public Function List(ByVal sql As String, ByVal conn As MySqlConnection) As DataTable
            Dim table As New DataTable
            Using adapter As New MySqlDataAdapter(sql, conn)
                adapter.Fill(table)
            End Using
            Return table
        End Function

        ''' <summary>Runs a statement, inside the transaction when one is given; returns the rows affected.</summary>
        Public Function sqlExecute(ByVal sql As String, ByVal conn As MySqlConnection, Optional ByVal trans As MySqlTransaction = Nothing) As Integer
            Using command As New MySqlCommand(sql, conn, trans)
                Return command.ExecuteNonQuery()
            End Using
        End Function
    End Class
End Namespace
