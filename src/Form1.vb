' Main window of a tool that loads, edits and saves a board's parameter set, either from a YAML
' file or over a serial port. At start it loads a default YAML file from the program folder,
' restores the last serial port from the settings and asks for the licence if it has not been
' accepted. The serial port is kept in serportname by the port combo box and checked by every
' board action before it runs. The parameter tabs and the save and upload menus stay hidden until
' a load succeeds, either from a file or from the board via get_conf.
Imports System.Math
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Printing


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaced in Form1_Load after InitializeComponent, and used as the base that every later
    ''' title change appends to.
    ''' </summary>
    Dim orig_title As String = Me.Text
    ''' <summary>
    ''' True until Form1_Load finishes, so selecting the stored port during start-up does not
    ''' re-save the setting or rebuild the list.
    ''' </summary>
    Dim blocken As Boolean = True
    ''' <summary>
    ''' Set only while one of the two coupled combo boxes is being reset, so the resulting
    ''' SelectedIndexChanged event returns at once.
    ''' </summary>
    Dim combo_reset_running As Boolean = False

    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The returned success flag is not checked here, and the tabs stay hidden until a file or
        ' board load succeeds.
        read_file(Path.Combine(Application.StartupPath, "Garsatragr.yaml"))
        orig_title = Me.Text
        Me.Text = Me.Text & "           Noch keine Parameter geladen"

        refresh_ports()
        ' Selects the stored port only if it is among the ports found now; otherwise nothing is
        ' selected.
        For c = 0 To ToolStripComboBox1.Items.Count - 1
            If ToolStripComboBox1.Items.Item(c) = My.Settings.meinport Then
                ToolStripComboBox1.SelectedIndex = c
            End If
        Next

        ' Shown until the lizenz setting is True; cancelling the dialog ends the application.
        If My.Settings.lizenz = False Then
            If lizenz.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                Application.Exit()
            End If
        End If
        ' An empty stored port leaves serportname as it is, so board actions ask the user to
        ' choose a port.
        If My.Settings.meinport <> "" Then
            serportname = My.Settings.meinport
        End If
        blocken = False
        MsgBox("Achtung Beta Version!!!, bitte die eigenen Konfigurationen zuvor sichern!" + vbCrLf + vbCrLf + "Das Board sollte vor der Kommunikation mehrere Sekunden eingeschaltet sein," + vbCrLf + "damit es hochgefahren ist, und Befehle verarbeiten kann")

        Dim version = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion
        ToolStripMenuItem10.Text += Mid(version, 3, version.Length)
        ' Made visible again only after a successful load from a file or from the board.
        TabControl1.Visible = False
        ToolStripMenuItem8.Enabled = False
        ToolStripMenuItem3.Enabled = False


    End Sub

    Private Sub refresh_ports()

        ' The last entry is a command item, not a port; picking it rebuilds the list in the combo
        ' box handler.
        For Each sp As String In SerialPort.GetPortNames()
            ToolStripComboBox1.Items.Add(sp)
        Next
        ToolStripComboBox1.Items.Add("...Liste aktualisieren")
    End Sub


    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        If serportname = "" Then
            MsgBox("Bitte vorher Com Port wählen")
            Exit Sub
        End If
        ' The port is opened and closed at once only to check that it exists and is free before
        ' the console opens; the error text is shown on failure.
        Dim serielle = New SerialPort(serportname)
        serielle.BaudRate = 115200
        serielle.Parity = Parity.None
        serielle.StopBits = StopBits.One
        serielle.DataBits = 8
        serielle.Handshake = Handshake.None
        serielle.RtsEnable = False


        Try
            serielle.Open()
            serielle.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Testkonsole.Show()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        Me.Close()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' On failure the title gets an error marker, and the tabs and menus keep the state
            ' they had.
            If read_file(OpenFileDialog1.FileName) = False Then
                MsgBox("Fehler beim laden der Datei")
                Me.Text = orig_title & "       ###Error###"
                Exit Sub
            End If
            Me.Text = orig_title & "    " & OpenFileDialog1.FileName
            TabControl1.Visible = True
            ToolStripMenuItem8.Enabled = True
            ToolStripMenuItem3.Enabled = True
        End If

    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        If SaveFileDialog2.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            save_yaml(SaveFileDialog2.FileName)
            Me.Text = orig_title & "    " & SaveFileDialog2.FileName

        End If
    End Sub


    Private Sub TabPage2_Click(sender As Object, e As EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Each of the three step buttons works the same way: the dialog gets the current value,
        ' and the field changes only when the dialog returns OK.
        Step_Calculation.ist_steps = NumericUpDown8.Value
        If Step_Calculation.ShowDialog = Windows.Forms.DialogResult.OK Then
            NumericUpDown8.Value = Step_Calculation.new_steps
        Else
            Exit Sub
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Step_Calculation.ist_steps = NumericUpDown26.Value
        If Step_Calculation.ShowDialog = Windows.Forms.DialogResult.OK Then
            NumericUpDown26.Value = Step_Calculation.new_steps
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Step_Calculation.ist_steps = NumericUpDown37.Value
        If Step_Calculation.ShowDialog = Windows.Forms.DialogResult.OK Then
            NumericUpDown37.Value = Step_Calculation.new_steps
        Else
            Exit Sub
        End If
    End Sub

    Private Sub ToolStripComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        If blocken = True Then Exit Sub
        ' Choosing the refresh entry clears the list, which also clears the selection. It then
        ' rescans the ports and reselects the stored port if it is still there.
        If ToolStripComboBox1.Text.Contains("...") Then
            ToolStripComboBox1.Items.Clear()
            refresh_ports()
            For c = 0 To ToolStripComboBox1.Items.Count - 1
                If ToolStripComboBox1.Items.Item(c) = My.Settings.meinport Then
                    ToolStripComboBox1.SelectedIndex = c
                End If
            Next
            Exit Sub
        End If
        ' An empty selection, such as after the list is cleared, changes neither the setting nor
        ' serportname.
        If ToolStripComboBox1.Text = "" Then
            Exit Sub
        End If
        ' Saved at once, so the next start restores this port in Form1_Load.
        My.Settings.meinport = ToolStripComboBox1.Text
        My.Settings.Save()
        serportname = ToolStripComboBox1.Text
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        If serportname = "" Then
            MsgBox("Bitte vorher Com Port wählen")
            Exit Sub
        End If
        get_conf()


    End Sub

    Private Sub get_conf()
        Dim fkl = New Fluidcom

        Dim aktiv_konf As String
        Dim file_list As New List(Of String)
        Dim file_size As Integer

        ' Without the active configuration name nothing else is asked from the board.
        If fkl.get_aktiv_konf_name(aktiv_konf) = False Then
            MsgBox("Fehler beim abruf")
            Exit Sub
        End If
        If fkl.get_file_list(file_list) = True Then
            Dim found_ck As Boolean = False
            ' No break after a match, so if several entries match, the last one sets file_size.
            For Each line In file_list
                ' Each entry is a name and a "SIZE:n" field split by a long run of spaces, such as
                ' "a.cfg", then spaces, then "SIZE:512", which gives the name "a.cfg" and size
                ' 512.
                Dim line_parts = Split(line, "           ")
                If Replace(line_parts(0), vbLf, "") = aktiv_konf Then
                    Replace(line_parts(0), vbLf, "")
                    file_size = Replace(line_parts(1), "SIZE:", "")
                    found_ck = True
                End If
            Next
            If found_ck = False Then
                MsgBox("Die Konfigurationsdatei wurde nicht gefunden")
            Else
                Dim file_text As String
                Dim file() As String
                If fkl.download_to_ram(aktiv_konf, file_size, file_text) = False Then MsgBox("Fehler beim Herunterladen") : Exit Sub
                ' Splits on CRLF first; if that yields five or fewer lines, it splits on LF alone.
                ' The data must have more than five lines to count as a configuration.
                file = Split(file_text, vbCrLf)
                If file.Length <= 5 Then file = Split(file_text, vbLf)
                If file.Length <= 5 Then MsgBox("Fehler beim Abruf, Daten inkompatibel") : Exit Sub

                If read_linearray(file) Then
                    Me.Text = orig_title & "    " & aktiv_konf
                    MsgBox("Einstellungen aus: " & aktiv_konf & " erfolgreich geladen")
                Else
                    MsgBox("Fehler bei der Verarbeitung")
                    Exit Sub
                End If
            End If
        End If


        ' Only the Exit Sub paths above skip this block, which also shows the tabs and enables
        ' saving and upload.
        fkl.disable_echo() ' sonst wird jeder gesendeten Befehl als Text ausgegeben
        TabControl1.Visible = True
        ToolStripMenuItem8.Enabled = True
        ToolStripMenuItem3.Enabled = True


    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        If serportname = "" Then
            MsgBox("Bitte vorher Com Port wählen")
            Exit Sub
        End If
        Dim fkl = New Fluidcom

        Dim aktiv_konf As String
        ' Fails silently here, unlike get_conf, and no upload dialog is shown.
        If fkl.get_aktiv_konf_name(aktiv_konf) = False Then Exit Sub

        ' The upload dialog gets the board's active configuration name before it opens modally.
        Direkt_Upload.name = aktiv_konf
        Direkt_Upload.ShowDialog()

    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        About.ShowDialog()
    End Sub

    Private Sub ToolStripComboBox1_Click(sender As Object, e As EventArgs) Handles ToolStripComboBox1.Click

    End Sub

    ''' <summary>
    ''' Any change in this box moves ComboBox19 off index 1 to index 0, so the two boxes are never
    ''' both at 1. combo_reset_running stops that reset from running the ComboBox19 handler in turn.
    ''' </summary>
    Private Sub ComboBox18_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox18.SelectedIndexChanged
        If combo_reset_running = True Then Exit Sub
        If ComboBox19.SelectedIndex = 1 Then
            combo_reset_running = True
            ComboBox19.SelectedIndex = 0
            combo_reset_running = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the ComboBox18 handler with the two boxes swapped.
    ''' </summary>
    Private Sub ComboBox19_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox19.SelectedIndexChanged
        If combo_reset_running = True Then Exit Sub
        If ComboBox18.SelectedIndex = 1 Then
            combo_reset_running = True
            ComboBox18.SelectedIndex = 0
            combo_reset_running = False
        End If
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is Nothing when the designer created no components, so it is only
            ' disposed when present.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
