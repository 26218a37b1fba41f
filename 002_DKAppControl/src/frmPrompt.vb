''' <summary>
''' Confirmation dialog shown before installing. On load it fills its labels and text boxes with
''' usage notes, terms of use and the registration status, which it gets from a Methods helper. The
''' caller reads OK or Cancel from DialogResult. Ticking the terms checkbox turns the OK button on,
''' and clearing it turns the button off. Cancel ends the whole program instead of only closing the
''' dialog.
''' </summary>
Public Class frmPrompt

    ''' <summary>
    ''' Helper used only in the Load handler. getRegStatus is called there before sRegStatus is
    ''' read.
    ''' </summary>
    Private myMethods As New Methods


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' DialogResult is set before Close so that a ShowDialog caller receives OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        ' This message appears after the form has closed. The End that follows stops the
        ' application at once, so a ShowDialog caller never resumes to see the Cancel result.
        MsgBox("Install aborted.", MsgBoxStyle.Information, "DKAppControl")
        End
    End Sub

    Private Sub frmPrompt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim prompt1 As String = "DKAppControl is about to be installed, do you want to continue?"
        Label1.Text = prompt1

        Dim prompt2 = "IMPORTANT: after installing, all applications will NOT run without the Administrator password." + vbCrLf + _
        "The Default Administrator Password is: password." + vbCrLf + vbCrLf + _
        "REMEMBER: once DKAppControl is installed and displays, please change the default password by double left clicking on the DKAppControl label in the bottom right corner of it's window." + vbCrLf + vbCrLf + _
        "USAGE: when any application is launched the user will have three options:" + vbCrLf + _
        "1. Deny App (will not launch app)." + vbCrLf + _
        "2. Launch App (the password will be required to launch app)." + vbCrLf + _
        "3. Authorize App (the password will be required to authorize app to run anytime)."

        TextBox1.Text = prompt2

        Label2.Text = "DKAppControl, developed by: TelreRel, LLC   Copyright ©  2010"
        Label3.Text = "This copy is [unlicensed]! To license this software please contact us from our website:"
        LinkLabel1.Text = "http://www.vendor.example"
        ' The status is refreshed first because the comparison on the next line reads sRegStatus.
        myMethods.getRegStatus()
        ' Only the exact value "Registered" counts. Any other value, including an empty one, falls
        ' through to the trial label.
        If (myMethods.sRegStatus = "Registered") Then
            Label4.Text = "Registered version."
        Else
            ' The trial limit shown here is read from max_limit on mainfrm, so it reflects
            ' whatever that field holds when this dialog loads.
            Label4.Text = "Trial version, max uses: " & mainfrm.max_limit

        End If

        txtTermsofUse.Text = "This software may be copied and distributed in non-modified form for personal or business use without selling or charging for it. After the trial period is up for this software it must be registered (purchased copy from www.vendor.example) in order to continue to use it. TelreRel, LLC and its authors accept no and are excluded from any liability or responsibility for any problems or damages arising directly, indirectly or consequentially from the use of this software. This software is provided as is. By checking the ""terms of use and license"" checkbox and installing this software the user agrees to these terms and license."


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Shows fixed descriptive text only. It changes no state and does not affect the install
        ' decision.
        MsgBox("DKAppControl adds another layer of security to your computer and stops applications from launching without your permission." + vbCrLf + vbCrLf + _
         "Purpose: for Protecting your computer from un-authorized applications trying to install or launch themselves." + vbCrLf + vbCrLf + _
         "Using DKAppControl will help eliminate Malware, Spyware, Trojans and Viruses from infecting your computer when used along with good AntiVirus, AntiSpyware and Firewall software." + vbCrLf + vbCrLf + _
         "DKAppControl can be used even after malware, spyware, a trojan or virus has been detected." + vbCrLf + vbCrLf + vbCrLf + _
         "Note: DKAppControl is not a substitute for and should be used with a good AntiVirus software program." + vbCrLf, MsgBoxStyle.Information, "About: DKAppControl")
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' OK is usable only while the terms box is checked, so acceptance is required before the
        ' dialog can return OK.
        If CheckBox1.Checked Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub


End Class
