<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lizenz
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Abgelehnt = New System.Windows.Forms.Button()
        Me.Einverstanden = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox1.Location = New System.Drawing.Point(136, 455)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.Text = "Gelesen und Verstanden"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Abgelehnt
        '
        Me.Abgelehnt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Abgelehnt.Location = New System.Drawing.Point(12, 449)
        Me.Abgelehnt.Name = "Abgelehnt"
        Me.Abgelehnt.Size = New System.Drawing.Size(84, 23)
        Me.Abgelehnt.TabIndex = 6
        Me.Abgelehnt.Text = "Nein Danke"
        Me.Abgelehnt.UseVisualStyleBackColor = True
        '
        'Einverstanden
        '
        Me.Einverstanden.Enabled = False
        Me.Einverstanden.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Einverstanden.Location = New System.Drawing.Point(342, 449)
        Me.Einverstanden.Name = "Einverstanden"
        Me.Einverstanden.Size = New System.Drawing.Size(97, 23)
        Me.Einverstanden.TabIndex = 5
        Me.Einverstanden.Text = "OK"
        Me.Einverstanden.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(12, 12)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(427, 423)
        Me.RichTextBox1.TabIndex = 4
        Me.RichTextBox1.Text = ""
        '
        'lizenz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(453, 495)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Abgelehnt)
        Me.Controls.Add(Me.Einverstanden)
        Me.Controls.Add(Me.RichTextBox1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(469, 534)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(469, 534)
        Me.Name = "lizenz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "lizenz"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Abgelehnt As Button
    Friend WithEvents Einverstanden As Button
    Friend WithEvents RichTextBox1 As RichTextBox
End Class
