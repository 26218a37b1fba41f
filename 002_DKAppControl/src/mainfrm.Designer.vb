<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainfrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpApp = New System.Windows.Forms.GroupBox
        Me.lblApp = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.btnDeny = New System.Windows.Forms.Button
        Me.btnLaunch = New System.Windows.Forms.Button
        Me.btnAuthorize = New System.Windows.Forms.Button
        Me.btnDenied = New System.Windows.Forms.Button
        Me.btnStartup = New System.Windows.Forms.Button
        Me.btnAbout = New System.Windows.Forms.Button
        Me.lblDKAppControl = New System.Windows.Forms.Label
        Me.grpApp.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpApp
        '
        Me.grpApp.Controls.Add(Me.lblApp)
        Me.grpApp.Controls.Add(Me.Label1)
        Me.grpApp.Controls.Add(Me.txtPassword)
        Me.grpApp.Controls.Add(Me.btnDeny)
        Me.grpApp.Controls.Add(Me.btnLaunch)
        Me.grpApp.Controls.Add(Me.btnAuthorize)
        Me.grpApp.Location = New System.Drawing.Point(8, 8)
        Me.grpApp.Name = "grpApp"
        Me.grpApp.Size = New System.Drawing.Size(464, 152)
        Me.grpApp.TabIndex = 0
        Me.grpApp.TabStop = False
        Me.grpApp.Text = "This application is trying to launch:"
        '
        'lblApp
        '
        Me.lblApp.Location = New System.Drawing.Point(8, 20)
        Me.lblApp.Name = "lblApp"
        Me.lblApp.Size = New System.Drawing.Size(448, 48)
        Me.lblApp.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Administrator password:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(168, 73)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(199, 20)
        Me.txtPassword.TabIndex = 2
        '
        'btnDeny
        '
        Me.btnDeny.Location = New System.Drawing.Point(8, 108)
        Me.btnDeny.Name = "btnDeny"
        Me.btnDeny.Size = New System.Drawing.Size(140, 32)
        Me.btnDeny.TabIndex = 3
        Me.btnDeny.Text = "Deny App"
        Me.btnDeny.UseVisualStyleBackColor = True
        '
        'btnLaunch
        '
        Me.btnLaunch.Location = New System.Drawing.Point(162, 108)
        Me.btnLaunch.Name = "btnLaunch"
        Me.btnLaunch.Size = New System.Drawing.Size(140, 32)
        Me.btnLaunch.TabIndex = 4
        Me.btnLaunch.Text = "Launch App"
        Me.btnLaunch.UseVisualStyleBackColor = True
        '
        'btnAuthorize
        '
        Me.btnAuthorize.Location = New System.Drawing.Point(316, 108)
        Me.btnAuthorize.Name = "btnAuthorize"
        Me.btnAuthorize.Size = New System.Drawing.Size(140, 32)
        Me.btnAuthorize.TabIndex = 5
        Me.btnAuthorize.Text = "Authorize App"
        Me.btnAuthorize.UseVisualStyleBackColor = True
        '
        'btnDenied
        '
        Me.btnDenied.Location = New System.Drawing.Point(8, 168)
        Me.btnDenied.Name = "btnDenied"
        Me.btnDenied.Size = New System.Drawing.Size(140, 32)
        Me.btnDenied.TabIndex = 1
        Me.btnDenied.Text = "Denied list"
        Me.btnDenied.UseVisualStyleBackColor = True
        '
        'btnStartup
        '
        Me.btnStartup.Location = New System.Drawing.Point(170, 168)
        Me.btnStartup.Name = "btnStartup"
        Me.btnStartup.Size = New System.Drawing.Size(140, 32)
        Me.btnStartup.TabIndex = 2
        Me.btnStartup.Text = "Startup items"
        Me.btnStartup.UseVisualStyleBackColor = True
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(332, 168)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(140, 32)
        Me.btnAbout.TabIndex = 3
        Me.btnAbout.Text = "About"
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'lblDKAppControl
        '
        Me.lblDKAppControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDKAppControl.Location = New System.Drawing.Point(344, 212)
        Me.lblDKAppControl.Name = "lblDKAppControl"
        Me.lblDKAppControl.Size = New System.Drawing.Size(128, 24)
        Me.lblDKAppControl.TabIndex = 4
        Me.lblDKAppControl.Text = "DKAppControl"
        Me.lblDKAppControl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mainfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 240)
        Me.Controls.Add(Me.grpApp)
        Me.Controls.Add(Me.btnDenied)
        Me.Controls.Add(Me.btnStartup)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.lblDKAppControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "mainfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DKAppControl"
        Me.grpApp.ResumeLayout(False)
        Me.grpApp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpApp As System.Windows.Forms.GroupBox
    Friend WithEvents lblApp As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnDeny As System.Windows.Forms.Button
    Friend WithEvents btnLaunch As System.Windows.Forms.Button
    Friend WithEvents btnAuthorize As System.Windows.Forms.Button
    Friend WithEvents btnDenied As System.Windows.Forms.Button
    Friend WithEvents btnStartup As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents lblDKAppControl As System.Windows.Forms.Label
End Class
