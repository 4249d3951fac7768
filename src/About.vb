''' <summary>
''' Shows the program's name and version; OK closes it.
''' </summary>
Public Class About
    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl_version.Text = "Version " & FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Me.Close()
    End Sub
End Class
