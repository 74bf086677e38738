' Shows in a grid the "Names" table of a DataSet that the caller assigns through dsForm2 before
' the form loads, as Form1 does before ShowDialog.
Option Strict On

Public Class Form2
    Inherits System.Windows.Forms.Form

#Region " Fields "

    ''' <summary>
    ''' Starts empty, so if the property is never set the grid gets no rows instead of failing.
    ''' </summary>
    Private _dsForm2 As New DataSet

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property dsForm2() As DataSet
        Get
            Return _dsForm2
        End Get
        Set(ByVal value As DataSet)
            _dsForm2 = value
        End Set
    End Property

#Region " Form Events "

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If the property was set to Nothing, reading Tables throws here and only the message is
        ' shown.
        Try
            'populate the datagrid
            Me.dgForm2.DataSource = dsForm2.Tables("Names")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString.Trim)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        'the user has clicked the close button 
        'close is called to end the form
        Me.Close()

    End Sub

#End Region

End Class
