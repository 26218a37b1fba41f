Public Class frmDenied
    Private myMethods As New Methods
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frmDenied_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myMethods.CheckDENIEDApps()
    End Sub

    Private Sub cmdAddApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddApp.Click
        ' Any error below jumps to errHandler, which skips the remaining steps, including the
        ' CheckApps call.
        On Error GoTo errHandler
        Dim myInt As Integer
        myInt = ListBox1.SelectedIndex
        If ListBox1.Items.Count = 0 Then
            myInt = 0
        End If
        ' With nothing selected, SelectedItem is Nothing, so ToString raises an error and
        ' errHandler reports it. No entry is moved.
        If MsgBox("Are you sure you want to add: " & ListBox1.SelectedItem.ToString & " to the Allowed list?", _
                  MsgBoxStyle.YesNo, "Startup List") = MsgBoxResult.Yes Then
            ' The item is read here while it is still selected. The row is removed only after both
            ' list calls succeed.
            myMethods.SaveIt(ListBox1.SelectedItem.ToString)
            myMethods.DeleteDENIED()
            ListBox1.Items.RemoveAt(myInt)
        End If
        ' This runs whether the answer was Yes or No.
        myMethods.CheckApps(Trim(myCMD))

        Exit Sub
errHandler:
        MsgBox("Deneied List: Add to Allowed Error: " & Err.Number & " " & Err.Description, MsgBoxStyle.Information, "DKAppControl")
    End Sub

    Private Sub cmdDelApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelApp.Click
        Dim myInt As Integer
        myInt = ListBox1.SelectedIndex
        If ListBox1.Items.Count = 0 Then
            myInt = 0
        End If
        If MsgBox("Are you sure you want to remove selected file?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            myMethods.DeleteIt()
            ListBox1.Items.RemoveAt(myInt)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
