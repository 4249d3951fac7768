<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Step_Calculation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_ist_steps = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nud_gefahren = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nud_gemessen = New System.Windows.Forms.NumericUpDown()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        CType(Me.nud_gefahren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_gemessen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_ist_steps
        '
        Me.lbl_ist_steps.AutoSize = True
        Me.lbl_ist_steps.Location = New System.Drawing.Point(12, 12)
        Me.lbl_ist_steps.Name = "lbl_ist_steps"
        Me.lbl_ist_steps.Text = "Hinterlegte Schritte pro mm:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Gefahrene Strecke (mm):"
        '
        'nud_gefahren
        '
        Me.nud_gefahren.DecimalPlaces = 3
        Me.nud_gefahren.Location = New System.Drawing.Point(200, 42)
        Me.nud_gefahren.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_gefahren.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nud_gefahren.Name = "nud_gefahren"
        Me.nud_gefahren.TabIndex = 0
        Me.nud_gefahren.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Gemessene Strecke (mm):"
        '
        'nud_gemessen
        '
        Me.nud_gemessen.DecimalPlaces = 3
        Me.nud_gemessen.Location = New System.Drawing.Point(200, 72)
        Me.nud_gemessen.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_gemessen.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nud_gemessen.Name = "nud_gemessen"
        Me.nud_gemessen.TabIndex = 1
        Me.nud_gemessen.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(245, 110)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.btn_ok.TabIndex = 2
        Me.btn_ok.Text = "OK"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.Location = New System.Drawing.Point(12, 110)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_abbrechen.TabIndex = 3
        Me.btn_abbrechen.Text = "Abbrechen"
        Me.btn_abbrechen.UseVisualStyleBackColor = True
        '
        'Step_Calculation
        '
        Me.AcceptButton = Me.btn_ok
        Me.CancelButton = Me.btn_abbrechen
        Me.ClientSize = New System.Drawing.Size(334, 145)
        Me.Controls.Add(Me.lbl_ist_steps)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nud_gefahren)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nud_gemessen)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Step_Calculation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Schritte pro mm berechnen"
        CType(Me.nud_gefahren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_gemessen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_ist_steps As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents nud_gefahren As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents nud_gemessen As NumericUpDown
    Friend WithEvents btn_ok As Button
    Friend WithEvents btn_abbrechen As Button
End Class
