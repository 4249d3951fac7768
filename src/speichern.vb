''' <summary>
''' Fills the template text held in Global_Var.Originfile with settings read from Form1's controls,
''' replacing each $name$ placeholder with the current control value to produce the configuration
''' text. The two shared functions run the same sequence of substitutions: save_yaml writes the
''' result to a file, and save_yaml_string passes it back through its ByRef argument. Both read
''' Form1's default instance directly, so the form must be loaded and Originfile must hold the
''' template before either is called. Plain settings are substituted first, then the speed map from
''' the grid, then the reset and fire pins, then the fire macro, and finally line endings are
''' converted to LF.
''' </summary>
Public Class speichern

    ''' <summary>
    ''' Builds the filled template and writes it to filename. Any placeholder added to the template
    ''' must be handled here and in save_yaml_string, because the two functions keep separate copies
    ''' of the same steps.
    ''' </summary>
    Public Shared Function save_yaml(filename As String) As Boolean
        Dim filedata As String
        filedata = Global_Var.Originfile

        ' These four numbers are written with Decimal.ToString in the current culture and skip the
        ' comma-to-dot step used for the axis values below. A fractional value keeps whatever
        ' decimal separator the culture uses.
        filedata = Replace(filedata, "$idle_ms$", Form1.NumericUpDown1.Value.ToString)
        filedata = Replace(filedata, "$pulse_us$", Form1.NumericUpDown2.Value.ToString)
        filedata = Replace(filedata, "$dir_delay_us$", Form1.NumericUpDown3.Value.ToString)
        filedata = Replace(filedata, "$disable_delay_us$", Form1.NumericUpDown4.Value.ToString)
        ' The combo box text is inserted exactly as shown in the control, so the pin name must
        ' already have the form the template expects.
        filedata = Replace(filedata, "$shared_stepper_disable_pin$", Form1.ComboBox1.Text)

        'X-Achse
        filedata = Replace(filedata, "$x_achse_steps_per_mm$", Replace(Form1.NumericUpDown8.Value.ToString, ",", "."))
        ' Decimal.ToString follows the current culture, so in a culture with a decimal comma 0.25
        ' becomes "0,25". The inner Replace turns it into "0.25" for the file. The same step is
        ' also applied to combo box texts, so any comma in a selected pin or option text becomes a
        ' dot as well.
        filedata = Replace(filedata, "$x_achse_max_rate_mm_per_min$", Replace(Form1.NumericUpDown7.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$x_achse_acceleration_mm_per_sec2$", Replace(Form1.NumericUpDown6.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$x_achse_max_travel_mm$", Replace(Form1.NumericUpDown5.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$x_achse_soft_limits$", Replace(Form1.ComboBox11.Text, ",", "."))
        filedata = Replace(filedata, "$x_achse_cycle$", Replace(Form1.NumericUpDown12.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$x_achse_positive_direction$", Replace(Form1.ComboBox15.Text, ",", "."))
        filedata = Replace(filedata, "$x_achse_mpos_mm$", Replace(Form1.NumericUpDown11.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$x_achse_feed_mm_per_min$", Replace(Form1.NumericUpDown10.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$x_achse_seek_mm_per_min$", Replace(Form1.NumericUpDown9.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$x_achse_settle_ms$", Replace(Form1.NumericUpDown15.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$x_achse_seek_scaler$", Replace(Form1.NumericUpDown14.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$x_achse_feed_scaler$", Replace(Form1.NumericUpDown13.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$x_achse_pulloff_mm$", Replace(Form1.NumericUpDown40.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$x_achse_limit_neg_pin$", Replace(Form1.ComboBox3.Text, ",", "."))
        filedata = Replace(filedata, "$x_achse_hard_limits$", Replace(Form1.ComboBox2.Text, ",", "."))
        filedata = Replace(filedata, "$x_achse_direction_pin$", Replace(Form1.ComboBox4.Text, ",", "."))

        'Y-Achse
        filedata = Replace(filedata, "$y_achse_steps_per_mm$", Replace(Form1.NumericUpDown26.Value.ToString, ",", "."))
        ' The Y block fills the same placeholders as X, but from different controls, and the
        ' control numbers do not follow the placeholder order. For example, steps per mm comes
        ' from NumericUpDown26 here and from NumericUpDown8 for X, so check each mapping before
        ' editing a field.
        filedata = Replace(filedata, "$y_achse_max_rate_mm_per_min$", Replace(Form1.NumericUpDown25.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$y_achse_acceleration_mm_per_sec2$", Replace(Form1.NumericUpDown24.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$y_achse_max_travel_mm$", Replace(Form1.NumericUpDown23.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$y_achse_soft_limits$", Replace(Form1.ComboBox12.Text, ",", "."))
        filedata = Replace(filedata, "$y_achse_cycle$", Replace(Form1.NumericUpDown22.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$y_achse_positive_direction$", Replace(Form1.ComboBox16.Text, ",", "."))
        filedata = Replace(filedata, "$y_achse_mpos_mm$", Replace(Form1.NumericUpDown21.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$y_achse_feed_mm_per_min$", Replace(Form1.NumericUpDown20.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$y_achse_seek_mm_per_min$", Replace(Form1.NumericUpDown19.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$y_achse_settle_ms$", Replace(Form1.NumericUpDown18.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$y_achse_seek_scaler$", Replace(Form1.NumericUpDown17.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$y_achse_feed_scaler$", Replace(Form1.NumericUpDown16.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$y_achse_pulloff_mm$", Replace(Form1.NumericUpDown41.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$y_achse_limit_neg_pin$", Replace(Form1.ComboBox6.Text, ",", "."))
        filedata = Replace(filedata, "$y_achse_hard_limits$", Replace(Form1.ComboBox7.Text, ",", "."))
        filedata = Replace(filedata, "$y_achse_direction_pin$", Replace(Form1.ComboBox5.Text, ",", "."))

        'Z-Achse
        filedata = Replace(filedata, "$z_achse_steps_per_mm$", Replace(Form1.NumericUpDown37.Value.ToString, ",", "."))
        ' The Z block follows the same pattern, again with its own control numbers, such as
        ' NumericUpDown37 for steps per mm and NumericUpDown42 for pull-off.
        filedata = Replace(filedata, "$z_achse_max_rate_mm_per_min$", Replace(Form1.NumericUpDown36.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$z_achse_acceleration_mm_per_sec2$", Replace(Form1.NumericUpDown35.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$z_achse_max_travel_mm$", Replace(Form1.NumericUpDown34.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$z_achse_soft_limits$", Replace(Form1.ComboBox13.Text, ",", "."))
        filedata = Replace(filedata, "$z_achse_cycle$", Replace(Form1.NumericUpDown33.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$z_achse_positive_direction$", Replace(Form1.ComboBox17.Text, ",", "."))
        filedata = Replace(filedata, "$z_achse_mpos_mm$", Replace(Form1.NumericUpDown32.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$z_achse_feed_mm_per_min$", Replace(Form1.NumericUpDown31.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$z_achse_seek_mm_per_min$", Replace(Form1.NumericUpDown30.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$z_achse_settle_ms$", Replace(Form1.NumericUpDown29.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$z_achse_seek_scaler$", Replace(Form1.NumericUpDown28.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$z_achse_feed_scaler$", Replace(Form1.NumericUpDown27.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$z_achse_pulloff_mm$", Replace(Form1.NumericUpDown42.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$z_achse_limit_neg_pin$", Replace(Form1.ComboBox9.Text, ",", "."))
        filedata = Replace(filedata, "$z_achse_hard_limits$", Replace(Form1.ComboBox10.Text, ",", "."))
        filedata = Replace(filedata, "$z_achse_direction_pin$", Replace(Form1.ComboBox8.Text, ",", "."))

        'PWM und Spindel
        filedata = Replace(filedata, "$delay_ms$", Replace(Form1.NumericUpDown38.Value.ToString, ",", "."))
        filedata = Replace(filedata, "$pwm_hz$", Replace(Form1.NumericUpDown39.Value.ToString, ",", "."))

        'Actions
        filedata = Replace(filedata, "$must_home$", Replace(Form1.ComboBox14.Text, ",", "."))

        ' The variable starts as Nothing. VB's & operator treats Nothing as an empty string, so
        ' the first concatenation still works.
        Dim speed_map_text As String

        ' The loop stops at RowCount - 2, so the grid's last row is never read. Every row that is
        ' read needs both cells filled, because ToString on a cell whose Value is Nothing throws.
        For n = 0 To Form1.DataGridView1.RowCount - 2
            Dim s_wert As String = Form1.DataGridView1.Rows(n).Cells(0).Value.ToString
            Dim leistung As String = Form1.DataGridView1.Rows(n).Cells(1).Value.ToString
            ' Each entry except the last is followed by a space. For example, with rows (0, 0) and
            ' (1000, 100) plus the last row, RowCount is 3, n runs 0 to 1, and the result is "0=0%
            ' 1000=100%".
            If n <> Form1.DataGridView1.RowCount - 2 Then
                speed_map_text = speed_map_text & s_wert & "=" & leistung & "% "
            Else
                speed_map_text = speed_map_text & s_wert & "=" & leistung & "%"
            End If
        Next

        ' Commas in the grid values are changed to dots here, so a cell value of "12,5" is written
        ' as "12.5".
        filedata = Replace(filedata, "$speed_map$", Replace(speed_map_text, ",", "."))

        ' Replace only acts on placeholders still present, so the first assignment to a pin
        ' placeholder wins. With ComboBox18 at 0, $reset_pin$ gets Reset_port and $fire_pin$ is
        ' left open. Any other index sends reset to No_pin and puts Reset_port on $fire_pin$.
        If Form1.ComboBox18.SelectedIndex = 0 Then
            filedata = Replace(filedata, "$reset_pin$", Global_Var.Reset_port)
        Else
            filedata = Replace(filedata, "$reset_pin$", Global_Var.No_pin)
            filedata = Replace(filedata, "$fire_pin$", Global_Var.Reset_port)
        End If

        ' This block only changes placeholders the previous block left open. With ComboBox18 at 0
        ' and ComboBox19 not at 0, $fire_pin$ becomes Probe_Port. If ComboBox18 is not at 0, both
        ' pins are already set and this block has no effect.
        If Form1.ComboBox19.SelectedIndex <> 0 Then
            filedata = Replace(filedata, "$reset_pin$", Global_Var.Reset_port)
            filedata = Replace(filedata, "$fire_pin$", Global_Var.Probe_Port)
        End If

        ' Any $fire_pin$ still open becomes No_pin. This happens, for example, when both combo
        ' boxes are at index 0.
        filedata = Replace(filedata, "$fire_pin$", Global_Var.No_pin)

        Dim firemacro As String
        ' The & characters separate the individual commands of the macro. $PWR$ and $MS$ are
        ' filled below, and the finished text then replaces the &firemacro& marker in the
        ' template.
        firemacro = " M3&G1F100S$PWR$&G4P$MS$&S0&G0&M5"
        ' The power value is multiplied by 10 and converted with Convert.ToInt32, which rounds to
        ' the nearest integer and sends halves to the even neighbour. For example, 80 gives S800,
        ' and 12.25 gives 122.5, which becomes S122.
        firemacro = Replace(firemacro, "$PWR$", Replace(Convert.ToInt32(Form1.NumericUpDown44.Value * 10).ToString, ",", "."))
        ' The milliseconds are written as seconds, so 250 gives P0.25.
        firemacro = Replace(firemacro, "$MS$", Replace((Form1.NumericUpDown43.Value / 1000).ToString, ",", "."))

        ' This marker is delimited by & rather than $. It must match the template text exactly, or
        ' the macro is silently left out.
        filedata = Replace(filedata, "&firemacro&", firemacro)

        ' The conversion runs last so it also covers line breaks that came in with substituted
        ' values. For example, CR LF becomes LF, while a lone CR stays as it is.
        filedata = Replace(filedata, vbCrLf, vbLf)

        ' The StreamWriter(String) constructor creates the file or overwrites an existing one and
        ' writes UTF-8. Close flushes the text to disk.
        Dim objWriter As New System.IO.StreamWriter(filename)
        objWriter.Write(filedata)
        objWriter.Close()

    End Function

    ''' <summary>
    ''' Produces the same text as save_yaml but writes nothing to disk. The incoming value of
    ''' filedata is ignored and replaced by the result.
    ''' </summary>
    Public Shared Function save_yaml_string(ByRef filedata As String) As Boolean
        Dim yamldata As String
        yamldata = Global_Var.Originfile

        yamldata = Replace(yamldata, "$idle_ms$", Form1.NumericUpDown1.Value.ToString)
        yamldata = Replace(yamldata, "$pulse_us$", Form1.NumericUpDown2.Value.ToString)
        yamldata = Replace(yamldata, "$dir_delay_us$", Form1.NumericUpDown3.Value.ToString)
        yamldata = Replace(yamldata, "$disable_delay_us$", Form1.NumericUpDown4.Value.ToString)
        yamldata = Replace(yamldata, "$shared_stepper_disable_pin$", Form1.ComboBox1.Text)

        'X-Achse
        yamldata = Replace(yamldata, "$x_achse_steps_per_mm$", Replace(Form1.NumericUpDown8.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_max_rate_mm_per_min$", Replace(Form1.NumericUpDown7.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_acceleration_mm_per_sec2$", Replace(Form1.NumericUpDown6.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_max_travel_mm$", Replace(Form1.NumericUpDown5.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_soft_limits$", Replace(Form1.ComboBox11.Text, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_cycle$", Replace(Form1.NumericUpDown12.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_positive_direction$", Replace(Form1.ComboBox15.Text, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_mpos_mm$", Replace(Form1.NumericUpDown11.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_feed_mm_per_min$", Replace(Form1.NumericUpDown10.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_seek_mm_per_min$", Replace(Form1.NumericUpDown9.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_settle_ms$", Replace(Form1.NumericUpDown15.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_seek_scaler$", Replace(Form1.NumericUpDown14.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_feed_scaler$", Replace(Form1.NumericUpDown13.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_pulloff_mm$", Replace(Form1.NumericUpDown40.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_limit_neg_pin$", Replace(Form1.ComboBox3.Text, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_hard_limits$", Replace(Form1.ComboBox2.Text, ",", "."))
        yamldata = Replace(yamldata, "$x_achse_direction_pin$", Replace(Form1.ComboBox4.Text, ",", "."))

        'Y-Achse
        yamldata = Replace(yamldata, "$y_achse_steps_per_mm$", Replace(Form1.NumericUpDown26.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_max_rate_mm_per_min$", Replace(Form1.NumericUpDown25.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_acceleration_mm_per_sec2$", Replace(Form1.NumericUpDown24.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_max_travel_mm$", Replace(Form1.NumericUpDown23.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_soft_limits$", Replace(Form1.ComboBox12.Text, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_cycle$", Replace(Form1.NumericUpDown22.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_positive_direction$", Replace(Form1.ComboBox16.Text, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_mpos_mm$", Replace(Form1.NumericUpDown21.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_feed_mm_per_min$", Replace(Form1.NumericUpDown20.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_seek_mm_per_min$", Replace(Form1.NumericUpDown19.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_settle_ms$", Replace(Form1.NumericUpDown18.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_seek_scaler$", Replace(Form1.NumericUpDown17.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_feed_scaler$", Replace(Form1.NumericUpDown16.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_pulloff_mm$", Replace(Form1.NumericUpDown41.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_limit_neg_pin$", Replace(Form1.ComboBox6.Text, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_hard_limits$", Replace(Form1.ComboBox7.Text, ",", "."))
        yamldata = Replace(yamldata, "$y_achse_direction_pin$", Replace(Form1.ComboBox5.Text, ",", "."))

        'Z-Achse
        yamldata = Replace(yamldata, "$z_achse_steps_per_mm$", Replace(Form1.NumericUpDown37.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_max_rate_mm_per_min$", Replace(Form1.NumericUpDown36.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_acceleration_mm_per_sec2$", Replace(Form1.NumericUpDown35.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_max_travel_mm$", Replace(Form1.NumericUpDown34.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_soft_limits$", Replace(Form1.ComboBox13.Text, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_cycle$", Replace(Form1.NumericUpDown33.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_positive_direction$", Replace(Form1.ComboBox17.Text, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_mpos_mm$", Replace(Form1.NumericUpDown32.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_feed_mm_per_min$", Replace(Form1.NumericUpDown31.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_seek_mm_per_min$", Replace(Form1.NumericUpDown30.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_settle_ms$", Replace(Form1.NumericUpDown29.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_seek_scaler$", Replace(Form1.NumericUpDown28.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_feed_scaler$", Replace(Form1.NumericUpDown27.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_pulloff_mm$", Replace(Form1.NumericUpDown42.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_limit_neg_pin$", Replace(Form1.ComboBox9.Text, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_hard_limits$", Replace(Form1.ComboBox10.Text, ",", "."))
        yamldata = Replace(yamldata, "$z_achse_direction_pin$", Replace(Form1.ComboBox8.Text, ",", "."))

        'PWM und Spindel
        yamldata = Replace(yamldata, "$delay_ms$", Replace(Form1.NumericUpDown38.Value.ToString, ",", "."))
        yamldata = Replace(yamldata, "$pwm_hz$", Replace(Form1.NumericUpDown39.Value.ToString, ",", "."))

        'Actions
        yamldata = Replace(yamldata, "$must_home$", Replace(Form1.ComboBox14.Text, ",", "."))

        Dim speed_map_text As String

        ' This is the same speed map construction as in save_yaml. It skips the grid's last row,
        ' puts spaces between entries, and gives no trailing space after the final entry.
        For n = 0 To Form1.DataGridView1.RowCount - 2
            Dim s_wert As String = Form1.DataGridView1.Rows(n).Cells(0).Value.ToString
            Dim leistung As String = Form1.DataGridView1.Rows(n).Cells(1).Value.ToString
            If n <> Form1.DataGridView1.RowCount - 2 Then
                speed_map_text = speed_map_text & s_wert & "=" & leistung & "% "
            Else
                speed_map_text = speed_map_text & s_wert & "=" & leistung & "%"
            End If
        Next

        yamldata = Replace(yamldata, "$speed_map$", Replace(speed_map_text, ",", "."))

        ' The pin resolution matches save_yaml: the first Replace to reach a placeholder decides
        ' its value, and the final No_pin step fills whatever remains.
        If Form1.ComboBox18.SelectedIndex = 0 Then
            yamldata = Replace(yamldata, "$reset_pin$", Global_Var.Reset_port)
        Else
            yamldata = Replace(yamldata, "$reset_pin$", Global_Var.No_pin)
            yamldata = Replace(yamldata, "$fire_pin$", Global_Var.Reset_port)
        End If

        If Form1.ComboBox19.SelectedIndex <> 0 Then
            yamldata = Replace(yamldata, "$reset_pin$", Global_Var.Reset_port)
            yamldata = Replace(yamldata, "$fire_pin$", Global_Var.Probe_Port)
        End If

        yamldata = Replace(yamldata, "$fire_pin$", Global_Var.No_pin)

        Dim firemacro As String
        firemacro = " M3&G1F100S$PWR$&G4P$MS$&S0&G0&M5"
        ' The power is multiplied by 10 and rounded to an integer, and the time in milliseconds is
        ' written in seconds, so 250 becomes P0.25.
        firemacro = Replace(firemacro, "$PWR$", Replace(Convert.ToInt32(Form1.NumericUpDown44.Value * 10).ToString, ",", "."))
        firemacro = Replace(firemacro, "$MS$", Replace((Form1.NumericUpDown43.Value / 1000).ToString, ",", "."))

        yamldata = Replace(yamldata, "&firemacro&", firemacro)

        ' The line endings are converted before handing the text back, so callers get the same
        ' LF-only text that save_yaml writes to the file.
        yamldata = Replace(yamldata, vbCrLf, vbLf)

        ' Because filedata is ByRef, this assignment replaces the caller's variable with the
        ' finished text.
        filedata = yamldata

    End Function


End Class
