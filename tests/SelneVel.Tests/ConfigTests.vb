<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Öffnen, Speichern, the steps calculation, the button rule and the licence dialog, through
''' Form1's default instance as Funktionen and speichern fill and read it.
''' </summary>
Public Class ConfigTests
    ''' <summary>
    ''' The same shared default form as in BoardTests. Parallel runs are turned off for the assembly
    ''' because of this.
    ''' </summary>
    ReadOnly f As Form1 = SelneVel.My.MyProject.Forms.Form1

    ''' <summary>
    ''' Writes the default configuration, changed by replace, to a new temporary file and returns
    ''' its path; the caller deletes it. Touching Board here also starts Board's message-box
    ''' answering thread.
    ''' </summary>
    Private Shared Function WithLines(replace As Func(Of String, String)) As String
        Dim name = Path.GetTempFileName()
        File.WriteAllText(name, replace(File.ReadAllText(Board.DefaultConfig)))
        Return name
    End Function

    <Fact>
    Public Sub Oeffnen_fills_the_tabs_from_the_file()
        Assert.True(Funktionen.read_file(Board.DefaultConfig))
        Assert.Equal(255D, f.NumericUpDown1.Value)
        Assert.Equal("high", f.ComboBox1.Text)
        Assert.Equal(80D, f.NumericUpDown8.Value)
        Assert.Equal(300D, f.NumericUpDown23.Value)
        Assert.Equal(400D, f.NumericUpDown37.Value)
        Assert.Equal("true", f.ComboBox17.Text)
        Assert.Equal(5000D, f.NumericUpDown39.Value)
        Assert.Equal(12.5D, f.NumericUpDown44.Value)
        Assert.Equal(0, f.ComboBox18.SelectedIndex)
        Assert.Equal("1000", f.DataGridView1.Rows(1).Cells(0).Value)
    End Sub

    <Fact>
    Public Sub Speichern_writes_what_Oeffnen_reads_back()
        ' Loading the defaults first keeps changes left by earlier tests out of the saved file.
        Funktionen.read_file(Board.DefaultConfig)
        f.NumericUpDown8.Value = 81.633D
        f.NumericUpDown36.Value = 1234.5D
        f.ComboBox14.SelectedIndex = 0
        f.NumericUpDown43.Value = 250
        Dim name = Path.GetTempFileName()
        speichern.save_yaml(name)
        ' Loading the defaults between saving and reading means the asserted values can only come
        ' from the saved file.
        Funktionen.read_file(Board.DefaultConfig)
        Assert.True(Funktionen.read_file(name))
        Assert.Equal(81.633D, f.NumericUpDown8.Value)
        Assert.Equal(1234.5D, f.NumericUpDown36.Value)
        Assert.Equal("true", f.ComboBox14.Text)
        Assert.Equal(250D, f.NumericUpDown43.Value)
        Assert.Equal(3, f.DataGridView1.RowCount)
        Assert.Contains("  speed_map: 0=0% 1000=100%" & vbLf, File.ReadAllText(name))
        f.NumericUpDown43.Value = 250.5D
        speichern.save_yaml(name)
        ' The fire dwell is saved in seconds: 250.5 ms / 1000 = 0.2505 in the G4 P word.
        Assert.Contains("&G4P0.2505&", File.ReadAllText(name))
        File.Delete(name)
    End Sub

    <Fact>
    Public Sub Steps_calculation_gives_stored_times_travelled_over_measured()
        Dim calc As New Step_Calculation With {.ist_steps = 80D}
        calc.nud_gefahren.Value = 100D
        calc.nud_gemessen.Value = 98D
        ' PerformClick does nothing unless the button can be selected, which needs the form shown.
        calc.Show()
        calc.btn_ok.PerformClick()
        Assert.Equal(DialogResult.OK, calc.DialogResult)
        ' 80 * 100 / 98 = 81.63265..., rounded to three places gives 81.633.
        Assert.Equal(81.633D, calc.new_steps)
    End Sub

    <Fact>
    Public Sub Reset_and_fire_button_are_never_both_fire_and_are_saved_as_pins()
        Funktionen.read_file(Board.DefaultConfig)
        Dim text As String = Nothing
        ' Selecting fire on ComboBox18 while ComboBox19 is on fire sets ComboBox19 back to 0, and
        ' the reverse holds at 447. The gpio.25 input is saved for whichever of the two holds it.
        f.ComboBox19.SelectedIndex = 1
        f.ComboBox18.SelectedIndex = 1
        Assert.Equal(0, f.ComboBox19.SelectedIndex)
        speichern.save_yaml_string(text)
        Assert.Contains("  reset_pin: NO_PIN" & vbLf, text)
        Assert.Contains("  macro0_pin: gpio.25:low:pu" & vbLf, text)
        f.ComboBox19.SelectedIndex = 1
        Assert.Equal(0, f.ComboBox18.SelectedIndex)
        speichern.save_yaml_string(text)
        Assert.Contains("  reset_pin: gpio.25:low:pu" & vbLf, text)
        Assert.Contains("  macro0_pin: gpio.22:high" & vbLf, text)
    End Sub

    <Fact>
    Public Sub Licence_OK_stays_disabled_until_the_box_is_ticked()
        Dim dialog As New lizenz
        Assert.False(dialog.Einverstanden.Enabled)
        dialog.CheckBox1.Checked = True
        Assert.True(dialog.Einverstanden.Enabled)
        dialog.CheckBox1.Checked = False
        Assert.False(dialog.Einverstanden.Enabled)
    End Sub

    <Fact>
    Public Sub Crc_is_xmodem_crc16_ccitt()
        Dim crc As New CRC16CCITT(CRC16CCITT.InitialCRCValue.Zeroes)
        ' 0x31C3 is the published CRC-16/XMODEM check value for "123456789".
        Assert.Equal(&H31C3US, crc.ComputeCheckSum(Text.Encoding.ASCII.GetBytes("123456789")))
    End Sub

    <Fact>
    Public Sub Fire_dwell_reads_as_milliseconds_in_a_non_german_culture()
        Dim before = Thread.CurrentThread.CurrentCulture
        ' en-US reads the decimal point differently from a German culture. The file's 0.600 s must
        ' still become 600 ms.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Try
            Assert.True(Funktionen.read_file(Board.DefaultConfig))
            Assert.Equal(600D, f.NumericUpDown43.Value)
        Finally
            Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    <Fact>
    Public Sub A_file_missing_a_key_of_a_section_is_refused()
        ' Each file lacks one key of its section, in the control and axis parts, and read_file
        ' must refuse both.
        For Each name In {WithLines(Function(t) t.Replace("  pulse_us: 2" & vbLf, "")), WithLines(Function(t) t.Replace("    max_travel_mm: 300.000" & vbLf, ""))}
            Assert.False(Funktionen.read_file(name))
            File.Delete(name)
        Next
        Dim ohne = WithLines(Function(t) t.Replace("  reset_pin: gpio.25:low:pu" & vbLf, ""))
        Assert.False(Funktionen.read_linearray(File.ReadAllLines(ohne)))
        Assert.Contains("Datensätze Region control unplausiebel", Board.Meldungen)
        File.Delete(ohne)
    End Sub

    <Fact>
    Public Sub A_section_at_the_end_of_the_file_is_read()
        Dim name = WithLines(Function(t)
                                 Dim macros = t.Substring(t.IndexOf("macros:"), t.IndexOf("coolant:") - t.IndexOf("macros:"))
                                 ' The macros section is moved to the end, with trailing
                                 ' whitespace trimmed so the file ends without a line feed.
                                 ' Changing 0.600 to 0.300 shows the 300 ms came from that moved
                                 ' section.
                                 Return t.Replace(macros, "") & macros.Replace("0.600", "0.300").TrimEnd()
                             End Function)
        Assert.True(Funktionen.read_file(name))
        Assert.Equal(300D, f.NumericUpDown43.Value)
        File.Delete(name)
    End Sub

    <Fact>
    Public Sub Axes_in_any_order_land_in_their_own_axes()
        For Each order In {"zyx", "zxy"}
            Dim name = WithLines(Function(t)
                                     Dim x = t.IndexOf("  x:"), y = t.IndexOf("  y:"), z = t.IndexOf("  z:"), ende = t.IndexOf("i2so:")
                                     ' The x block gets 90 and the y block 70 while z keeps its
                                     ' values. The assertions then show each block landed in its
                                     ' own axis, whatever its place in the file.
                                     Dim blocks As New Dictionary(Of Char, String) From {{"x"c, t.Substring(x, y - x).Replace("80.000", "90.000")}, {"y"c, t.Substring(y, z - y).Replace("80.000", "70.000")}, {"z"c, t.Substring(z, ende - z)}}
                                     Return t.Substring(0, x) & String.Concat(order.Select(Function(c) blocks(c))) & t.Substring(ende)
                                 End Function)
            ' Loading the defaults before each order keeps the previous order's values from
            ' satisfying the assertions.
            Funktionen.read_file(Board.DefaultConfig)
            Assert.True(Funktionen.read_file(name))
            Assert.Equal(90D, f.NumericUpDown8.Value)
            Assert.Equal(400D, f.NumericUpDown5.Value)
            Assert.Equal(70D, f.NumericUpDown26.Value)
            Assert.Equal(300D, f.NumericUpDown23.Value)
            Assert.Equal(400D, f.NumericUpDown37.Value)
            File.Delete(name)
        Next
    End Sub
End Class
