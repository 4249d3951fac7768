''' <summary>
''' Works out new steps per mm from a test run: stored steps * travelled mm / measured mm, the
''' formula of Originfile2's steps_per_mm comment. The caller sets ist_steps before ShowDialog and
''' reads new_steps after DialogResult.OK; Cancel leaves new_steps as it was.
''' </summary>
Public Class Step_Calculation
    Public ist_steps As Decimal
    Public new_steps As Decimal

    Private Sub Step_Calculation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl_ist_steps.Text = "Hinterlegte Schritte pro mm: " & ist_steps
    End Sub

    ''' <summary>
    ''' Rounded to the three decimal places of the steps fields.
    ''' </summary>
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        new_steps = Math.Round(ist_steps * nud_gefahren.Value / nud_gemessen.Value, 3)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
