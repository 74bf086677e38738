''' <summary>
''' Tests that drive Form1 and Form2 through real WinForms windows and check what their grids show.
''' WorkIn gives each test its own working folder and, on request, a database. WhileOpen runs an
''' action that may wait on new windows, while a polling timer passes each newly visible form to a
''' handler that inspects and closes it. The handlers record values in local variables, and the
''' assertions check them once the action returns.
''' </summary>
Public Class FormTests

    ' Works in a new folder of the test's own; withDatabase makes the database there from names.sql.
    Private Shared Sub WorkIn(ByVal withDatabase As Boolean)
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        ' Relative paths now resolve inside the new folder, so tests never share a database file.
        Environment.CurrentDirectory = folder
        If withDatabase Then
            Dim script As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "names.sql")
            ' On a non-Windows OS the quoted name is a plain relative file name, so sqlite3
            ' creates that file in the new folder and runs names.sql into it. WaitForExit keeps
            ' the test from opening the file before it is complete.
            Process.Start("sqlite3", """c:\ExMultipleForm.mdb"" "".read " & script & """").WaitForExit()
        End If
    End Sub

    ' Runs start while a timer hands each form that opens meanwhile to handle, once; handle closes
    ' it, so that a dialog or a message box that start waits on ends.
    Private Shared Sub WhileOpen(ByVal start As Action, ByVal handle As Action(Of Form))
        ' Forms already open are marked as seen, so handle only ever receives forms that open
        ' during start.
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' The open forms are copied with ToList because handle may
                                   ' close forms while the loop is still enumerating them.
                                   For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' A form that exists but is not yet visible is skipped and
                                       ' picked up on a later tick, once it shows.
                                       If frm.Visible AndAlso Not seen.Contains(frm) Then
                                           seen.Add(frm)
                                           handle(frm)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            start()
        Finally
            ' Disposing the timer stops it, so it cannot tick into a later test's forms.
            timer.Dispose()
        End Try
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        ' The search includes nested controls; if no control has that name, indexing the empty
        ' result throws.
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Public Sub MainShowsTheNamesTable()
        WorkIn(True)
        Dim names As DataTable = Nothing
        WhileOpen(AddressOf Form1.Main, Sub(frm)
                                            names = CType(Find(Of DataGrid)(frm, "dgForm1").DataSource, DataTable)
                                            frm.Close()
                                        End Sub)
        Assert.Equal("Names", names.TableName)
        Assert.Equal("Ada", names.Rows(0)("FirstName"))
        Assert.Equal(3, names.Rows.Count)
    End Sub

    <Fact>
    Public Sub ButtonShowsForm2OnTheSameDataSet()
        WorkIn(True)
        Dim main As New Form1
        main.Show()
        Dim names As DataTable = CType(Find(Of DataGrid)(main, "dgForm1").DataSource, DataTable)
        Dim shown As Object = Nothing
        Dim dialog As Form = Nothing
        WhileOpen(AddressOf Find(Of Button)(main, "btnShowForm2").PerformClick,
                  Sub(frm)
                      dialog = frm
                      Dim grid As DataGrid = Find(Of DataGrid)(frm, "dgForm2")
                      shown = grid.DataSource
                      ' Edits row 1, column 2, which the assertion below reads back as row 1's
                      ' LastName, proving Form2 edits the same table.
                      grid(1, 2) = "Edited"
                      frm.Close()
                  End Sub)
        Assert.IsType(Of Form2)(dialog)
        Assert.Same(names, shown)
        Assert.Equal("Edited", names.Rows(1)("LastName"))
        Assert.True(dialog.IsDisposed)
        main.Close()
    End Sub

    <Fact>
    Public Sub CloseButtonEndsForm2()
        WorkIn(True)
        Dim main As New Form1
        main.Show()
        Dim closed As Boolean = False
        Dim closedByButton As Boolean = False
        WhileOpen(AddressOf Find(Of Button)(main, "btnShowForm2").PerformClick,
                  Sub(frm)
                      AddHandler frm.FormClosed, Sub() closed = True
                      Find(Of Button)(frm, "btnClose").PerformClick()
                      ' The value is taken right after the click, so the fallback Close below
                      ' cannot make it true.
                      closedByButton = closed
                      If Not closed Then frm.Close()
                  End Sub)
        Assert.True(closedByButton)
        Assert.Empty(Application.OpenForms.OfType(Of Form2)())
        Assert.True(main.Visible)
        main.Close()
    End Sub

    <Fact>
    Public Sub WithoutADatabaseForm1ShowsOneMessageAndNoRows()
        WorkIn(False)
        Dim main As New Form1
        Dim messages As Integer = 0
        WhileOpen(AddressOf main.Show, Sub(frm)
                                           ' Any form other than main counts as a message; closing
                                           ' it lets Show finish.
                                           If frm IsNot main Then messages += 1 : frm.Close()
                                       End Sub)
        Assert.Equal(1, messages)
        ' Without a database file, nothing is bound to the grid.
        Assert.Null(Find(Of DataGrid)(main, "dgForm1").DataSource)
        main.Close()
    End Sub

    <Fact>
    Public Sub Form2WithoutADataSetShowsLoadsMessage()
        Dim dialog As New Form2 With {.dsForm2 = Nothing}
        Dim messages As Integer = 0
        WhileOpen(AddressOf dialog.Show, Sub(frm)
                                             If frm IsNot dialog Then messages += 1 : frm.Close()
                                         End Sub)
        Assert.Equal(1, messages)
        dialog.Close()
    End Sub

End Class
