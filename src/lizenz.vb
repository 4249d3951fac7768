''' <summary>
''' Shows the license text loaded from resources and lets the user accept or decline; the caller
''' gets the choice through DialogResult, and only accepting records acceptance in user settings.
''' </summary>
Public Class lizenz

    Private Sub Einverstanden_Click(sender As Object, e As EventArgs) Handles Einverstanden.Click
        Me.DialogResult = DialogResult.OK
        My.Settings.lizenz = True
        ' Save writes the accepted flag immediately, before the dialog closes.
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub Abgelehnt_Click(sender As Object, e As EventArgs) Handles Abgelehnt.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Unchecking disables the accept button again, so it is usable only while the box stays
        ' ticked.
        If CheckBox1.Checked = True Then
            Einverstanden.Enabled = True
        End If
        If CheckBox1.Checked = False Then
            Einverstanden.Enabled = False
        End If
    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    Private Sub lizenz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RichTextBox1.Text = My.Resources.Lizenz

    End Sub
End Class
