Imports POSMySQL.POSControl
Imports MySql.Data.MySqlClient
''' <summary>
''' Wraps the caller's helper and connection once. Each InsertHotSpotAccountFromCSV call then shows
''' a modal frmCurrentAccount and disposes of it after it closes.
''' </summary>
Public Class POSInsertAccountModule
    Private clsVariable As ClassGlobalVariable
    Public Sub New(ByVal dbUtil As CDBUtil, ByVal conn As MySqlConnection)
        clsVariable = New ClassGlobalVariable(dbUtil, conn)
    End Sub

    Public Sub InsertHotSpotAccountFromCSV()
        Dim frmCurrentAccount As New frmCurrentAccount(clsVariable)
        frmCurrentAccount.ShowDialog()
        frmCurrentAccount.Dispose()
    End Sub
End Class
