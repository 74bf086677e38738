Option Strict On

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class clsMyUtils

#Region " Fields "

    Private cnnNew As SqlConnection

#End Region

#Region " Functions "

    ''' <summary>
    ''' Fills a new DataSet with one table named strTableName from the Access file. It returns the
    ''' DataSet typed as Object, or Nothing after showing a message, so callers must check the
    ''' result.
    ''' </summary>
    Public Shared Function ExecuteQuery(ByVal strOleDbQuery As String, _
                                        ByVal strTableName As String) As Object

        Try
            Dim strCnnString As String
            Dim cnnNew As OleDbConnection
            Dim dsNew As DataSet
            Dim adp As OleDbDataAdapter

            'create the connection string in a variable
            strCnnString = "PROVIDER=MICROSOFT.JET.OLEDB.4.0;Data Source=c:\ExMultipleForm.mdb"

            'create a new instance of a connection
            'supplying the connection string as a parameter
            cnnNew = New System.Data.OleDb.OleDbConnection(strCnnString)

            'create an instance of a data adapter
            adp = New System.Data.OleDb.OleDbDataAdapter(strOleDbQuery, _
                                                         strCnnString)
            dsNew = New System.Data.DataSet

            'fill the data set
            adp.Fill(dsNew, strTableName)

            'dispose to save resources
            cnnNew.Dispose()
            ' The adapter built its own connection from the connection string, and Fill opened and
            ' closed it.
            adp.Dispose()
            Return dsNew
        Catch sqlExcept As System.Data.SqlClient.SqlException
            Throw sqlExcept
        Catch ex As Exception
            ' Any other failure, including an OLE DB error from Fill, ends here and the function
            ' returns Nothing.
            MessageBox.Show(ex.Message.ToString.Trim)
        End Try

        Return Nothing

    End Function

#End Region

End Class
