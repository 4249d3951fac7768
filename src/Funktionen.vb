''' <summary>
''' Parses an indented, line-based configuration text into shared holders (Stepping, x_achse,
''' y_achse, z_achse, allgemein) and then pushes those values into Form1's controls. read_linearray
''' or read_file stores the lines in the shared Read_config_lines array and walks them for top-level
''' section headers, handing each header's index to a section reader. Each reader scans forward from
''' that index, copies the keys it recognises and returns False unless it found exactly the number
''' of matches it expects. The axes reader hands off to the per-axis readers, which then hand off to
''' each other. fill_data runs once after the walk and relies on the holders already holding values,
''' notably a firemacro string in the form it splits.
''' </summary>
Public Class Funktionen

    ''' <summary>
    ''' Loads text that is already split into lines. A header must start in the first column,
    ''' because StartsWith does not match indented lines. The first reader that rejects its section
    ''' shows a message naming that section and ends the load with False before fill_data runs. The
    ''' form then keeps its old values, although the holders filled so far have already been
    ''' overwritten. A missing section is accepted, because its reader is simply never called.
    ''' </summary>
    Public Shared Function read_linearray(lines As String()) As Boolean
        ' The readers index this shared array by position, so it must be set before the first
        ' reader runs.
        Read_config_lines = lines
        Dim cnt As Integer = 0
        For Each titel As String In lines

            ' The checks are separate Ifs rather than ElseIf; a line can start with only one of
            ' these headers, so at most one reader runs for it.
            If titel.StartsWith("stepping:") Then
                If read_stepping(cnt) = False Then
                    MsgBox("Datensätze Region stepping unplausiebel")
                    Return False
                End If
            End If
            If titel.StartsWith("axes:") Then
                If read_axes_allg(cnt) = False Then
                    MsgBox("Datensätze Region axes unplausiebel")
                    Return False
                End If
            End If
            If titel.StartsWith("coolant:") Then
                If read_cooling(cnt) = False Then
                    MsgBox("Datensätze Region coolant unplausiebel")
                    Return False
                End If
            End If
            ' ToLower lets both "laser:" and "Laser:" open the section here, whereas read_file
            ' accepts only "Laser:".
            If titel.ToLower.StartsWith("laser:") Then
                If read_Laser(cnt) = False Then
                    MsgBox("Datensätze Region Laser unplausiebel")
                    Return False
                End If
            End If
            If titel.StartsWith("start:") Then
                If read_start(cnt) = False Then
                    MsgBox("Datensätze Region start unplausiebel")
                    Return False
                End If
            End If
            If titel.StartsWith("control:") Then
                If read_control(cnt) = False Then
                    MsgBox("Datensätze Region control unplausiebel")
                    Return False
                End If
            End If
            If titel.StartsWith("macros:") Then
                If read_macro(cnt) = False Then
                    MsgBox("Datensätze Region macros unplausiebel")
                    Return False
                End If
            End If
            ' cnt is incremented for every line, not only for headers, so it always equals the
            ' index of titel in lines, which is the start index each reader expects.
            cnt = cnt + 1
        Next
        ' Reached only when every section present in the text was accepted.
        fill_data()
        Return True
    End Function
    ''' <summary>
    ''' Runs the same walk as read_linearray but reads the lines from disk. It shows a message only
    ''' for a rejected macros section and returns False silently for the others. Errors raised by
    ''' ReadAllLines, such as a missing file, reach the caller as exceptions.
    ''' </summary>
    Public Shared Function read_file(filename As String) As Boolean
        Dim lines() As String = IO.File.ReadAllLines(filename)
        Read_config_lines = lines
        Dim cnt As Integer = 0
        For Each titel As String In lines

            If titel.StartsWith("stepping:") Then
                If read_stepping(cnt) = False Then
                    Return False
                End If
            End If
            If titel.StartsWith("axes:") Then
                If read_axes_allg(cnt) = False Then
                    Return False
                End If
            End If
            If titel.StartsWith("coolant:") Then
                If read_cooling(cnt) = False Then
                    Return False
                End If
            End If
            If titel.StartsWith("Laser:") Then
                If read_Laser(cnt) = False Then
                    Return False
                End If
            End If
            If titel.StartsWith("start:") Then
                If read_start(cnt) = False Then
                    Return False
                End If
            End If
            If titel.StartsWith("control:") Then
                If read_control(cnt) = False Then
                    Return False
                End If
            End If
            If titel.StartsWith("macros:") Then
                If read_macro(cnt) = False Then
                    MsgBox("Datensätze Region macros unplausiebel")
                    Return False
                End If
            End If
            cnt = cnt + 1
        Next
        fill_data()
        Return True
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Nothing. Setting a NumericUpDown Value outside
    ''' that control's Minimum..Maximum throws, which stops the fill at that control. For text
    ''' flags, a value that contains neither expected word leaves the combo box selection unchanged.
    ''' </summary>
    Public Shared Function fill_data()
        Form1.NumericUpDown1.Value = Stepping.idle_ms
        Form1.NumericUpDown2.Value = Stepping.pulse_us
        Form1.NumericUpDown3.Value = Stepping.dir_delay_us
        Form1.NumericUpDown4.Value = Stepping.disable_delay_us
        ' Pin values are tested by substring, so a text such as "gpio.13:low" selects index 0 and
        ' anything containing "high" selects index 1.
        If Stepping.shared_stepper_disable_pin.Contains("low") Then
            Form1.ComboBox1.SelectedIndex = 0
        ElseIf Stepping.shared_stepper_disable_pin.Contains("high") Then
            Form1.ComboBox1.SelectedIndex = 1
        End If
        Form1.NumericUpDown8.Value = x_achse.steps_per_mm
        Form1.NumericUpDown7.Value = x_achse.max_rate_mm_per_min
        Form1.NumericUpDown6.Value = x_achse.acceleration_mm_per_sec2
        Form1.NumericUpDown5.Value = x_achse.max_travel_mm
        Form1.NumericUpDown12.Value = x_achse.cycle
        Form1.NumericUpDown11.Value = x_achse.mpos_mm
        Form1.NumericUpDown10.Value = x_achse.feed_mm_per_min
        Form1.NumericUpDown9.Value = x_achse.seek_mm_per_min
        Form1.NumericUpDown15.Value = x_achse.settle_ms
        Form1.NumericUpDown14.Value = x_achse.seek_scaler
        Form1.NumericUpDown13.Value = x_achse.feed_scaler
        Form1.NumericUpDown40.Value = x_achse.pulloff_mm
        ' Flags stay as the text read from the configuration; "true" maps to index 0 and "false"
        ' to index 1 in every flag combo box below.
        If x_achse.soft_limits.Contains("true") Then
            Form1.ComboBox11.SelectedIndex = 0
        ElseIf x_achse.soft_limits.Contains("false") Then
            Form1.ComboBox11.SelectedIndex = 1
        End If
        If x_achse.positive_direction.Contains("true") Then
            Form1.ComboBox15.SelectedIndex = 0
        ElseIf x_achse.positive_direction.Contains("false") Then
            Form1.ComboBox15.SelectedIndex = 1
        End If
        If x_achse.limit_neg_pin.Contains("low") Then
            Form1.ComboBox3.SelectedIndex = 0
        ElseIf x_achse.limit_neg_pin.Contains("high") Then
            Form1.ComboBox3.SelectedIndex = 1
        End If
        If x_achse.direction_pin.Contains("low") Then
            Form1.ComboBox4.SelectedIndex = 0
        ElseIf x_achse.direction_pin.Contains("high") Then
            Form1.ComboBox4.SelectedIndex = 1
        End If
        If x_achse.hard_limits.Contains("true") Then
            Form1.ComboBox2.SelectedIndex = 0
        ElseIf x_achse.hard_limits.Contains("false") Then
            Form1.ComboBox2.SelectedIndex = 1
        End If

        Form1.NumericUpDown26.Value = y_achse.steps_per_mm
        Form1.NumericUpDown25.Value = y_achse.max_rate_mm_per_min
        Form1.NumericUpDown24.Value = y_achse.acceleration_mm_per_sec2
        Form1.NumericUpDown23.Value = y_achse.max_travel_mm
        Form1.NumericUpDown22.Value = y_achse.cycle
        Form1.NumericUpDown21.Value = y_achse.mpos_mm
        Form1.NumericUpDown20.Value = y_achse.feed_mm_per_min
        Form1.NumericUpDown19.Value = y_achse.seek_mm_per_min
        Form1.NumericUpDown18.Value = y_achse.settle_ms
        Form1.NumericUpDown17.Value = y_achse.seek_scaler
        Form1.NumericUpDown16.Value = y_achse.feed_scaler
        Form1.NumericUpDown41.Value = y_achse.pulloff_mm
        If y_achse.soft_limits.Contains("true") Then
            Form1.ComboBox12.SelectedIndex = 0
        ElseIf y_achse.soft_limits.Contains("false") Then
            Form1.ComboBox12.SelectedIndex = 1
        End If
        If y_achse.positive_direction.Contains("true") Then
            Form1.ComboBox16.SelectedIndex = 0
        ElseIf y_achse.positive_direction.Contains("false") Then
            Form1.ComboBox16.SelectedIndex = 1
        End If
        If y_achse.limit_neg_pin.Contains("low") Then
            Form1.ComboBox6.SelectedIndex = 0
        ElseIf y_achse.limit_neg_pin.Contains("high") Then
            Form1.ComboBox6.SelectedIndex = 1
        End If
        If y_achse.direction_pin.Contains("low") Then
            Form1.ComboBox5.SelectedIndex = 0
        ElseIf y_achse.direction_pin.Contains("high") Then
            Form1.ComboBox5.SelectedIndex = 1
        End If
        If y_achse.hard_limits.Contains("true") Then
            Form1.ComboBox7.SelectedIndex = 0
        ElseIf y_achse.hard_limits.Contains("false") Then
            Form1.ComboBox7.SelectedIndex = 1
        End If

        Form1.NumericUpDown37.Value = z_achse.steps_per_mm
        Form1.NumericUpDown36.Value = z_achse.max_rate_mm_per_min
        Form1.NumericUpDown35.Value = z_achse.acceleration_mm_per_sec2
        Form1.NumericUpDown34.Value = z_achse.max_travel_mm
        Form1.NumericUpDown33.Value = z_achse.cycle
        Form1.NumericUpDown32.Value = z_achse.mpos_mm
        Form1.NumericUpDown31.Value = z_achse.feed_mm_per_min
        Form1.NumericUpDown30.Value = z_achse.seek_mm_per_min
        Form1.NumericUpDown29.Value = z_achse.settle_ms
        Form1.NumericUpDown28.Value = z_achse.seek_scaler
        Form1.NumericUpDown27.Value = z_achse.feed_scaler
        Form1.NumericUpDown42.Value = z_achse.pulloff_mm
        If z_achse.soft_limits.Contains("true") Then
            Form1.ComboBox13.SelectedIndex = 0
        ElseIf z_achse.soft_limits.Contains("false") Then
            Form1.ComboBox13.SelectedIndex = 1
        End If
        If z_achse.positive_direction.Contains("true") Then
            Form1.ComboBox17.SelectedIndex = 0
        ElseIf z_achse.positive_direction.Contains("false") Then
            Form1.ComboBox17.SelectedIndex = 1
        End If
        If z_achse.limit_neg_pin.Contains("low") Then
            Form1.ComboBox9.SelectedIndex = 0
        ElseIf z_achse.limit_neg_pin.Contains("high") Then
            Form1.ComboBox9.SelectedIndex = 1
        End If
        If z_achse.direction_pin.Contains("low") Then
            Form1.ComboBox8.SelectedIndex = 0
        ElseIf z_achse.direction_pin.Contains("high") Then
            Form1.ComboBox8.SelectedIndex = 1
        End If
        If z_achse.hard_limits.Contains("true") Then
            Form1.ComboBox10.SelectedIndex = 0
        ElseIf z_achse.hard_limits.Contains("false") Then
            Form1.ComboBox10.SelectedIndex = 1
        End If

        ' The coolant delay, laser frequency and start flag all come from allgemein, although
        ' three different sections fill them.
        Form1.NumericUpDown38.Value = allgemein.delay_ms
        Form1.NumericUpDown39.Value = allgemein.pwm_hz
        If allgemein.must_home.Contains("true") Then
            Form1.ComboBox14.SelectedIndex = 0
        ElseIf allgemein.must_home.Contains("false") Then
            Form1.ComboBox14.SelectedIndex = 1
        End If
        ' Clear removes the old rows first. The columns are then removed and added again, so the
        ' table ends up with exactly these two columns. Columns added by name only hold strings.
        speed_map_table.Clear()
        ' On the first call the columns do not exist yet, Remove throws and the empty Catch
        ' absorbs it. If the first Remove fails, the second is skipped as well.
        Try
            speed_map_table.Columns.Remove("S-Wert")
            speed_map_table.Columns.Remove("Leistung(%)")
        Catch ex As Exception

        End Try
        speed_map_table.Columns.Add("S-Wert")
        speed_map_table.Columns.Add("Leistung(%)")
        ' Each speed_map item must contain "=". For example, "1000=100%" becomes the row 1000 and
        ' 100 once the percent sign is removed. Val turns a non-numeric part into 0.
        For Each item As String In allgemein.speed_map
            Dim substring() As String = Split(item, "=")
            speed_map_table.Rows.Add(New String() {Val(substring(0)), Val(Replace(substring(1), "%", ""))})
        Next
        ' A copy each time: Mono's grid does not follow the rebuilt columns of a table it is bound to.
        Form1.DataGridView1.DataSource = speed_map_table.Copy()
        ' Index 0 when the reset pin uses gpio.25. Index 1 when the reset pin is unassigned and
        ' the fire button uses gpio.25. And evaluates both operands.
        If allgemein.Reset_pin.Contains("gpio.25") Then
            Form1.ComboBox18.SelectedIndex = 0
        ElseIf allgemein.Reset_pin.Contains(No_pin) And allgemein.Firebutton_pin.Contains("gpio.25") Then
            Form1.ComboBox18.SelectedIndex = 1
        End If
        ' Runs after the block above, so a fire button on gpio.25 forces index 1 even if the reset
        ' pin also names gpio.25.
        If allgemein.Firebutton_pin.Contains("gpio.25") Then
            Form1.ComboBox18.SelectedIndex = 1
        End If
        ' Unlike the other combo boxes, this one has a fallback: any fire-button pin other than
        ' gpio.22 selects index 0.
        If allgemein.Firebutton_pin.Contains("gpio.22") Then
            Form1.ComboBox19.SelectedIndex = 1
        Else
            Form1.ComboBox19.SelectedIndex = 0
        End If
        ' For the default macro "M3&G1F100S125&G4P0.600&S0&G0&M5", mac(1) is
        ' "125&G4P0.600&S0&G0&M5". Splitting it on "&" gives "125" and then "G4P0.600". firemacro
        ' must contain "M3&G1F100S" and at least one "&" after it, otherwise the index access
        ' throws.
        Dim mac() As String = Split(allgemein.firemacro, "M3&G1F100S")
        Dim macsubstring() As String = Split(mac(1), "&")
        ' The S value is divided by 10 for display, so S125 shows as 12.5.
        Form1.NumericUpDown44.Value = Val(macsubstring(0)) / 10
        Dim macsubstring2() As String = Split(macsubstring(1), "G4P")
        ' Val always reads "." as the decimal point, so "0.600" is 0.6 seconds in any culture:
        ' 600 ms, which save_yaml writes back as seconds after "G4P".
        Form1.NumericUpDown43.Value = CInt(Val(macsubstring2(1)) * 1000)
    End Function
    ''' <summary>
    ''' The section ends at the first empty line at or after cnt, or at the last line if there is
    ''' none. Splitting on ": " leaves the indented key in substring(0), so Contains still matches
    ''' it. The value is the first space-separated token, which drops anything written after it.
    ''' Lines without ": ", such as the header itself, give a one-element array; they never reach
    ''' substring(1) because no key matches them.
    ''' </summary>
    Public Shared Function read_cooling(ByVal cnt As Integer) As Boolean
        Dim readcnt As Integer = 0
        Dim ende As Integer = Read_config_lines.Count - 1
        For i = cnt To Read_config_lines.Count - 1
            If Read_config_lines(i).Length = 0 Then
                ende = i - 1
                Exit For
            End If
        Next
        For i As Integer = cnt To ende
            Dim substring As String() = Split(Read_config_lines(i), ": ", -1, CompareMethod.Text)
            If substring(0).Contains("delay_ms") Then
                Dim ln() As String = substring(1).Split(" ")
                allgemein.delay_ms = Val(ln(0))
                readcnt = readcnt + 1
            End If
        Next
        ' readcnt counts matches, so a second delay_ms line in the block makes it 2 and rejects
        ' the section, just as a missing one does.
        If readcnt = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Uses the same block rule as read_cooling: from the header to the first empty line. Both
    ''' pwm_hz and speed_map must match there for the count to reach 2.
    ''' </summary>
    Public Shared Function read_Laser(ByVal cnt As Integer) As Boolean
        Dim readcnt As Integer = 0
        Dim ende As Integer = Read_config_lines.Count - 1
        For i = cnt To Read_config_lines.Count - 1
            If Read_config_lines(i).Length = 0 Then
                ende = i - 1
                Exit For
            End If
        Next
        For i As Integer = cnt To ende
            Dim substring As String() = Split(Read_config_lines(i), ": ", -1, CompareMethod.Text)
            If substring(0).Contains("pwm_hz") Then
                Dim ln() As String = substring(1).Split(" ")
                allgemein.pwm_hz = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("speed_map") Then
                Dim ln() As String = substring(1).Split(" ")
                ' Clearing first makes a repeated load replace the map rather than append to it.
                ' Each space-separated token becomes one entry. For example, "0=0% 1000=100%"
                ' gives two entries, which fill_data later splits on "=".
                allgemein.speed_map.Clear()
                For Each item As String In ln
                    allgemein.speed_map.Add(item)
                Next
                readcnt = readcnt + 1
            End If
        Next
        If readcnt = 2 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the reset pin and the macro0_pin value from the block up to the first empty line. Both
    ''' must be found for the count to reach 2.
    ''' </summary>
    Public Shared Function read_control(ByVal cnt As Integer) As Boolean
        Dim readcnt As Integer = 0
        Dim ende As Integer = Read_config_lines.Count - 1
        For i = cnt To Read_config_lines.Count - 1
            If Read_config_lines(i).Length = 0 Then
                ende = i - 1
                Exit For
            End If
        Next
        For i As Integer = cnt To ende
            Dim substring As String() = Split(Read_config_lines(i), ": ", -1, CompareMethod.Text)
            If substring(0).Contains("reset_pin") Then
                Dim ln() As String = substring(1).Split(" ")
                allgemein.Reset_pin = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("macro0_pin") Then
                Dim ln() As String = substring(1).Split(" ")
                ' Each pass stores ln(0), so the stored value is the first token no matter how
                ' many follow.
                For Each item As String In ln
                    allgemein.Firebutton_pin = ln(0)
                Next
                readcnt = readcnt + 1
            End If
        Next
        If readcnt = 2 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Looks for a macro0 line and excludes macro0_pin, so that pin key is not counted here.
    ''' Exactly one such line is allowed in the block.
    ''' </summary>
    Public Shared Function read_macro(ByVal cnt As Integer) As Boolean
        Dim readcnt As Integer = 0
        Dim ende As Integer = Read_config_lines.Count - 1
        For i = cnt To Read_config_lines.Count - 1
            If Read_config_lines(i).Length = 0 Then
                ende = i - 1
                Exit For
            End If
        Next
        For i As Integer = cnt To ende
            Dim substring As String() = Split(Read_config_lines(i), ": ", -1, CompareMethod.Text)
            If substring(0).Contains("macro0") And Not substring(0).Contains("pin") Then
                ' A line with nothing after "macro0:" has no ": " separator, so the array has one
                ' element and the else branch supplies a default.
                If substring.Length > 1 Then
                    Dim ln() As String = substring(1).Split(" ")
                    For Each item As String In ln
                        allgemein.firemacro = ln(0)
                    Next
                    readcnt = readcnt + 1
                Else
                    ' The default already has the layout fill_data splits: the power after
                    ' "M3&G1F100S" and the dwell after "G4P".
                    allgemein.firemacro = "M3&G1F100S125&G4P0.600&S0&G0&M5"
                    readcnt = readcnt + 1
                End If
            End If
        Next
        If readcnt = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Needs exactly one must_home entry in the block up to the first empty line. The value stays
    ''' text and is only interpreted by fill_data through its "true" and "false" checks.
    ''' </summary>
    Public Shared Function read_start(ByVal cnt As Integer) As Boolean
        Dim readcnt As Integer = 0
        Dim ende As Integer = Read_config_lines.Count - 1
        For i = cnt To Read_config_lines.Count - 1
            If Read_config_lines(i).Length = 0 Then
                ende = i - 1
                Exit For
            End If
        Next
        For i As Integer = cnt To ende
            Dim substring As String() = Split(Read_config_lines(i), ": ", -1, CompareMethod.Text)
            If substring(0).Contains("must_home") Then
                Dim ln() As String = substring(1).Split(" ")
                allgemein.must_home = ln(0)
                readcnt = readcnt + 1
            End If
        Next
        If readcnt = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The general axes part runs from cnt to the line before the first axis block, which is
    ''' recognised by two-space indentation ("  x:", "  y:", "  z:"). If no axis block follows, ende
    ''' stays 0: for any cnt above 0 the loop below reads nothing and the section is rejected.
    ''' Exactly one shared_stepper_disable_pin must appear in that part.
    ''' </summary>
    Public Shared Function read_axes_allg(cnt As Integer) As Boolean
        Dim readcnt As Integer = 0
        Dim ende As Integer
        For i = cnt To Read_config_lines.Count - 1
            If Read_config_lines(i).StartsWith("  x:") Or Read_config_lines(i).StartsWith("  y:") Or Read_config_lines(i).StartsWith("  z:") Then
                ende = i - 1
                Exit For
            End If
        Next
        For i As Integer = cnt To ende
            Dim substring As String() = Split(Read_config_lines(i), ": ", -1, CompareMethod.Text)
            If substring(0).Contains("shared_stepper_disable_pin") Then
                Dim ln() As String = substring(1).Split(" ")
                Stepping.shared_stepper_disable_pin = ln(0)
                readcnt = readcnt + 1
            End If
        Next
        If readcnt = 1 Then
            ' Line ende + 1 is the axis header found above, and its letter chooses the reader.
            ' Each axis reader then hands off to whichever letter follows its own block, so the
            ' axis blocks may come in any order and the result covers all of them.
            If Read_config_lines(ende + 1).Contains("x:") Then
                If read_x_achse(ende + 1) = False Then
                    Return False
                End If
            ElseIf Read_config_lines(ende + 1).Contains("y:") Then
                If read_y_achse(ende + 1) = False Then
                    Return False
                End If
            ElseIf Read_config_lines(ende + 1).Contains("z:") Then
                If read_z_achse(ende + 1) = False Then
                    Return False
                End If
            End If
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The x block runs from its header to the line before the next "  y:", "  z:" or top-level
    ''' "i2so:" line. Without such a line, ende stays 0, nothing is read and the block fails. Every
    ''' key below must match exactly once: a missing key gives 16 and a repeated one gives 18, and
    ''' both return False.
    ''' </summary>
    Public Shared Function read_x_achse(cnt As Integer) As Boolean
        Dim readcnt As Integer = 0
        Dim ende As Integer
        For i = cnt To Read_config_lines.Count - 1
            If Read_config_lines(i).StartsWith("  y:") Or Read_config_lines(i).StartsWith("  z:") Or Read_config_lines(i).StartsWith("i2so:") Then
                ende = i - 1
                Exit For
            End If
        Next
        For i As Integer = cnt To ende
            Dim substring As String() = Split(Read_config_lines(i), ": ", -1, CompareMethod.Text)
            If substring(0).Contains("steps_per_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                ' Val reads the leading number and ignores the rest. For example, "80.000" gives
                ' 80 and a non-numeric value gives 0.
                x_achse.steps_per_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("max_rate_mm_per_min") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.max_rate_mm_per_min = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("acceleration_mm_per_sec2") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.acceleration_mm_per_sec2 = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("max_travel_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.max_travel_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("soft_limits") Then
                Dim ln() As String = substring(1).Split(" ")
                ' Flags and pin names are kept as raw text; fill_data interprets them by
                ' substring.
                x_achse.soft_limits = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("cycle") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.cycle = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("mpos_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.mpos_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("positive_direction") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.positive_direction = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("feed_mm_per_min") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.feed_mm_per_min = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("seek_mm_per_min") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.seek_mm_per_min = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("settle_ms") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.settle_ms = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("seek_scaler") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.seek_scaler = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("feed_scaler") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.feed_scaler = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("limit_neg_pin") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.limit_neg_pin = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("hard_limits") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.hard_limits = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("direction_pin") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.direction_pin = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("pulloff_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                x_achse.pulloff_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
        Next
        ' After exactly 17 matches, line ende + 1 decides whether a y or z block follows. At
        ' "i2so:" neither test matches and the axes section ends with True.
        If readcnt = 17 Then
            If Read_config_lines(ende + 1).Contains("y:") Then
                Return read_y_achse(ende + 1)
            ElseIf Read_config_lines(ende + 1).Contains("z:") Then
                Return read_z_achse(ende + 1)
            End If
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Works like read_x_achse but for the y holder. The block ends at the next "  x:", "  z:" or
    ''' "i2so:" line and must yield 17 matches. The terminators are searched only from cnt onward,
    ''' so the handoff goes to a line after this block's header.
    ''' </summary>
    Public Shared Function read_y_achse(cnt As Integer) As Boolean
        Dim readcnt As Integer = 0
        Dim ende As Integer
        For i = cnt To Read_config_lines.Count - 1
            If Read_config_lines(i).StartsWith("  x:") Or Read_config_lines(i).StartsWith("  z:") Or Read_config_lines(i).StartsWith("i2so:") Then
                ende = i - 1
                Exit For
            End If
        Next
        For i As Integer = cnt To ende
            Dim substring As String() = Split(Read_config_lines(i), ": ", -1, CompareMethod.Text)
            If substring(0).Contains("steps_per_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.steps_per_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("max_rate_mm_per_min") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.max_rate_mm_per_min = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("acceleration_mm_per_sec2") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.acceleration_mm_per_sec2 = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("max_travel_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.max_travel_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("soft_limits") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.soft_limits = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("cycle") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.cycle = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("mpos_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.mpos_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("positive_direction") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.positive_direction = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("feed_mm_per_min") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.feed_mm_per_min = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("seek_mm_per_min") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.seek_mm_per_min = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("settle_ms") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.settle_ms = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("seek_scaler") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.seek_scaler = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("feed_scaler") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.feed_scaler = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("limit_neg_pin") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.limit_neg_pin = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("hard_limits") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.hard_limits = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("direction_pin") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.direction_pin = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("pulloff_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                y_achse.pulloff_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
        Next
        ' The result of the next axis reader becomes this reader's result, so a failure anywhere
        ' in the chain reaches read_axes_allg.
        If readcnt = 17 Then
            If Read_config_lines(ende + 1).Contains("x:") Then
                Return read_x_achse(ende + 1)
            ElseIf Read_config_lines(ende + 1).Contains("z:") Then
                Return read_z_achse(ende + 1)
            End If
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The same axis reader for z, with "  x:", "  y:" and "i2so:" as terminators. A change to the
    ''' key list has to be made in all three axis readers and in fill_data to keep the count of 17
    ''' and the form mapping in step.
    ''' </summary>
    Public Shared Function read_z_achse(cnt As Integer) As Boolean
        Dim readcnt As Integer = 0
        Dim ende As Integer
        For i = cnt To Read_config_lines.Count - 1
            If Read_config_lines(i).StartsWith("  x:") Or Read_config_lines(i).StartsWith("  y:") Or Read_config_lines(i).StartsWith("i2so:") Then
                ende = i - 1
                Exit For
            End If
        Next
        For i As Integer = cnt To ende
            Dim substring As String() = Split(Read_config_lines(i), ": ", -1, CompareMethod.Text)
            If substring(0).Contains("steps_per_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.steps_per_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("max_rate_mm_per_min") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.max_rate_mm_per_min = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("acceleration_mm_per_sec2") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.acceleration_mm_per_sec2 = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("max_travel_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.max_travel_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("soft_limits") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.soft_limits = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("cycle") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.cycle = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("mpos_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.mpos_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("positive_direction") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.positive_direction = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("feed_mm_per_min") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.feed_mm_per_min = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("seek_mm_per_min") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.seek_mm_per_min = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("settle_ms") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.settle_ms = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("seek_scaler") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.seek_scaler = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("feed_scaler") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.feed_scaler = Val(ln(0))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("limit_neg_pin") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.limit_neg_pin = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("hard_limits") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.hard_limits = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("direction_pin") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.direction_pin = ln(0)
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("pulloff_mm") Then
                Dim ln() As String = substring(1).Split(" ")
                z_achse.pulloff_mm = Val(ln(0))
                readcnt = readcnt + 1
            End If
        Next
        ' With x and y as the possible successors, a file ordered z, x, y is handled as well as x,
        ' y, z.
        If readcnt = 17 Then
            If Read_config_lines(ende + 1).Contains("x:") Then
                Return read_x_achse(ende + 1)
            ElseIf Read_config_lines(ende + 1).Contains("y:") Then
                Return read_y_achse(ende + 1)
            End If
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Unlike the other readers, this block ends before the last "axes:" line after cnt, because
    ''' the loop has no Exit For. If there is no such line, ende stays 0 and nothing is read.
    ''' </summary>
    Public Shared Function read_stepping(ByVal cnt As Integer) As Boolean
        Dim readcnt As Integer = 0
        Dim ende As Integer
        For i = cnt To Read_config_lines.Count - 1
            If Read_config_lines(i).StartsWith("axes:") Then
                ende = i - 1
            End If
        Next
        For i As Integer = cnt To ende
            ' Splitting on ":" alone keeps the leading space of the value. For example, "
            ' idle_ms: 250" gives " 250", which splits on " " into "" and "250"; that is why ln(1)
            ' is read. The value must follow the colon after exactly one space: two spaces make
            ' ln(1) empty, so Val returns 0.
            Dim substring As String() = Read_config_lines(i).Split(":")
            If substring(0).Contains("idle_ms") Then
                Dim ln() As String = substring(1).Split(" ")
                Stepping.idle_ms = Val(ln(1))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("pulse_us") Then
                Dim ln() As String = substring(1).Split(" ")
                Stepping.pulse_us = Val(ln(1))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("dir_delay_us") Then
                Dim ln() As String = substring(1).Split(" ")
                Stepping.dir_delay_us = Val(ln(1))
                readcnt = readcnt + 1
            End If
            If substring(0).Contains("disable_delay_us") Then
                Dim ln() As String = substring(1).Split(" ")
                Stepping.disable_delay_us = Val(ln(1))
                readcnt = readcnt + 1
            End If
        Next
        ' All four timing keys must each match exactly once for the section to count as plausible.
        If readcnt = 4 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
