Partial Class Form2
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnClose As System.Windows.Forms.Button

    Friend WithEvents dgForm2 As System.Windows.Forms.DataGrid
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dgForm2 = New System.Windows.Forms.DataGrid
        Me.btnClose = New System.Windows.Forms.Button
        CType(Me.dgForm2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgForm2
        '
        Me.dgForm2.DataMember = ""
        Me.dgForm2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgForm2.Location = New System.Drawing.Point(16, 16)
        Me.dgForm2.Name = "dgForm2"
        Me.dgForm2.Size = New System.Drawing.Size(584, 336)
        Me.dgForm2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(232, 384)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close Form2"
        '
        'Form2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 438)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.dgForm2)
        Me.Name = "Form2"
        Me.Text = "Form2"
        CType(Me.dgForm2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
