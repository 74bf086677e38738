Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgForm1 As System.Windows.Forms.DataGrid
    Friend WithEvents btnShowForm2 As System.Windows.Forms.Button

    'This method is required for Windows Form Designer support.
    'Do not change the method contents inside the source code editor. The Forms designer might
    'not be able to load this method if it was changed manually.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dgForm1 = New System.Windows.Forms.DataGrid
        Me.btnShowForm2 = New System.Windows.Forms.Button
        CType(Me.dgForm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgForm1
        '
        Me.dgForm1.DataMember = ""
        Me.dgForm1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgForm1.Location = New System.Drawing.Point(16, 32)
        Me.dgForm1.Name = "dgForm1"
        Me.dgForm1.Size = New System.Drawing.Size(616, 352)
        Me.dgForm1.TabIndex = 0
        '
        'btnShowForm2
        '
        Me.btnShowForm2.Location = New System.Drawing.Point(192, 416)
        Me.btnShowForm2.Name = "btnShowForm2"
        Me.btnShowForm2.Size = New System.Drawing.Size(152, 23)
        Me.btnShowForm2.TabIndex = 1
        Me.btnShowForm2.Text = "Pass ds and show Form2"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(672, 470)
        Me.Controls.Add(Me.btnShowForm2)
        Me.Controls.Add(Me.dgForm1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.dgForm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
