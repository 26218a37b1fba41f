Partial Class frmDenied
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents cmdAddApp As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdDelApp As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDenied))
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.cmdAddApp = New System.Windows.Forms.Button
        Me.cmdDelApp = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.Black
        Me.ListBox1.ForeColor = System.Drawing.Color.Red
        Me.ListBox1.Location = New System.Drawing.Point(8, 8)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(776, 394)
        Me.ListBox1.TabIndex = 0
        '
        'cmdAddApp
        '
        Me.cmdAddApp.ForeColor = System.Drawing.Color.Red
        Me.cmdAddApp.Location = New System.Drawing.Point(8, 409)
        Me.cmdAddApp.Name = "cmdAddApp"
        Me.cmdAddApp.Size = New System.Drawing.Size(160, 24)
        Me.cmdAddApp.TabIndex = 1
        Me.cmdAddApp.Text = "Add to Allowed list"
        '
        'cmdDelApp
        '
        Me.cmdDelApp.Location = New System.Drawing.Point(776, 368)
        Me.cmdDelApp.Name = "cmdDelApp"
        Me.cmdDelApp.Size = New System.Drawing.Size(45, 24)
        Me.cmdDelApp.TabIndex = 2
        Me.cmdDelApp.Text = "Remove from list"
        Me.cmdDelApp.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(712, 408)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 24)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmDenied
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(793, 445)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdDelApp)
        Me.Controls.Add(Me.cmdAddApp)
        Me.Controls.Add(Me.ListBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDenied"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "List of Denied applications"
        Me.ResumeLayout(False)

    End Sub
End Class
