Option Strict On

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

''' <summary>
''' Main window. It loads the names table at startup and hands the same DataSet to Form2 when the
''' button is clicked.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    'Declare a dataset level variable
    Private dsForm1 As New DataSet
    Private clsUtils As New clsMyUtils

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Form Events "

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
 
        Try
            'load the dataset with data
            Call subLoadDataSet()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString.Trim)
        End Try
    End Sub

    Private Sub btnShowForm2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowForm2.Click
        Try
            'this is where we are passing the dataset to Form2
            Call subShowForm2()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString.Trim)
        End Try
    End Sub

#End Region

#Region " Form Procs "

    Private Sub subLoadDataSet()

        Dim strQuery As String
        Try
            'query the database and extract values into a dataset
            strQuery = "Select tblName.IdNo, tblName.FirstName, tblName.LastName from tblName"
            ' ExecuteQuery shows its own message and returns Nothing on failure, so the grid is
            ' left unbound and no second message appears here.
            dsForm1 = CType(clsMyUtils.ExecuteQuery(strQuery, "Names"), DataSet)
            If Not dsForm1 Is Nothing Then
                If dsForm1.Tables.Count > 0 Then
                    dgForm1.DataSource = dsForm1.Tables("Names")
                Else
                    Throw New Exception("DataSet is empty")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString.Trim)
        End Try
    End Sub

    Private Sub subShowForm2()

        Dim frm As Form2
        Try
            'creating an instance of form2 and passing the data set
            'finally displaying it as dialog
            frm = New Form2
            ' Form2 gets a reference to this same DataSet, so edits in its grid also change this
            ' form's table.
            frm.dsForm2 = dsForm1
            frm.ShowDialog()
            ' ShowDialog blocks until Form2 closes, and a form shown as a dialog is not disposed
            ' on close, so it is disposed here.
            frm.Close()
            frm.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString.Trim)
        End Try
    End Sub

#End Region

End Class
