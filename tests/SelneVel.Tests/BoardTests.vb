''' <summary>
''' The jobs that talk to the board, through Fluidcom, XModem, Direkt_Upload, Testkonsole and
''' Form1 as the program joins them, against the board stand-in.
''' </summary>
Public Class BoardTests
    ''' <summary>
    ''' Form1's default instance; Funktionen.read_linearray leaves its results in these controls, so
    ''' the assertions read them here. Every test in both classes shares this form's state.
    ''' </summary>
    ReadOnly f As Form1 = SelneVel.My.MyProject.Forms.Form1

    ''' <summary>
    ''' Asks the board for its file list and returns the listed size of the named file, or -1 when
    ''' no line names it. For example, "config.yaml           SIZE:3343" splits at the eleven-space
    ''' gap into the name and "SIZE:3343", giving 3343. A failed listing fails the test through the
    ''' assertion, so it never shows up as -1.
    ''' </summary>
    Private Shared Function Listed(fkl As Fluidcom, name As String) As Integer
        Dim liste As New List(Of String)
        Assert.True(fkl.get_file_list(liste))
        For Each line In liste
            Dim teile = Split(line, "           ")
            ' Line feeds are stripped from the name part so that a line feed carried into a line
            ' does not stop the name from matching.
            If Replace(teile(0), vbLf, "") = name Then Return CInt(Replace(teile(1), "SIZE:", ""))
        Next
        Return -1
    End Function

    <Fact>
    Public Sub Konfiguration_vom_Board_laden_fills_the_tabs_with_the_active_configuration()
        Using board As New Board
            Dim conf = Path.Combine(board.Folder, "config.yaml")
            ' The default file has 400.000 here, which ConfigTests reads into NumericUpDown37.
            ' Changing it on the board's copy shows that the later value came from the board.
            File.WriteAllText(conf, File.ReadAllText(conf).Replace("steps_per_mm: 400.000", "steps_per_mm: 123.456"))
            Dim fkl As New Fluidcom, name As String = Nothing, text As String = Nothing
            Assert.True(fkl.get_aktiv_konf_name(name))
            Assert.Equal("config.yaml", name)
            ' The download is given the exact size from the listing. The next test shows that a
            ' wrong size makes it fail.
            Assert.True(fkl.download_to_ram(name, Listed(fkl, name), text))
            Assert.True(Funktionen.read_linearray(Split(text, vbLf)))
            Assert.Equal(123.456D, f.NumericUpDown37.Value)
            Assert.True(fkl.disable_echo())
        End Using
    End Sub

    <Fact>
    Public Sub A_download_failing_its_checks_is_refused()
        Using board As New Board
            Dim fkl As New Fluidcom, text As String = Nothing
            ' An expected size one byte more than listed must make the download report failure.
            Assert.False(fkl.download_to_ram("config.yaml", Listed(fkl, "config.yaml") + 1, text))
            ' A full last block carries no end marker.
            File.WriteAllText(Path.Combine(board.Folder, "voll.yaml"), New String("a"c, 1024))
            Assert.False(fkl.download_to_ram("voll.yaml", 1024, text))
            ' makebck refuses the same 1024-byte file as download_to_ram does.
            Assert.False(fkl.makebck("voll.yaml", 1024))
        End Using
    End Sub

    <Fact>
    Public Sub Konfiguration_zum_Board_senden_uploads_sets_active_and_restarts()
        Using board As New Board
            ' Loading the defaults first means the only change in the saved text is
            ' NumericUpDown8. The axis tests in ConfigTests read this as the x value 80.
            Funktionen.read_file(Board.DefaultConfig)
            f.NumericUpDown8.Value = 81.633D
            Dim text As String = Nothing, sent As String = Nothing
            speichern.save_yaml_string(text)
            Dim dialog As New Direkt_Upload
            Dim args As Object() = {System.Text.Encoding.UTF8.GetBytes(text), "neu.yaml", sent}
            ' The method is private, so it is called through reflection. Invoke writes ByRef
            ' parameters back into args, so args(2) afterwards holds the name the method produced.
            Assert.True(CBool(GetType(Direkt_Upload).GetMethod("sende_daten_erstellen", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dialog, args)))
            Assert.Equal(text, File.ReadAllText(Path.Combine(board.Folder, "neu.yaml")))
            Dim fkl As New Fluidcom, name As String = Nothing
            ' The name is taken from args(2), as returned by the upload, rather than the literal,
            ' so the test depends on what the upload reported.
            Assert.True(fkl.set_aktiv_konf_name(CStr(args(2))))
            Assert.True(fkl.get_aktiv_konf_name(name))
            Assert.Equal("neu.yaml", name)
            Assert.True(fkl.neustart())
        End Using
    End Sub

    <Fact>
    Public Sub A_file_filling_most_of_its_last_block_arrives_whole()
        Using board As New Board
            ' 999 "a" characters plus a line feed make 1000 bytes. The same file must come back
            ' unchanged through download_to_ram, XModem.receive_file and Testkonsole's
            ' check_received_data_to_file.
            Dim inhalt = New String("a"c, 999) & vbLf
            File.WriteAllText(Path.Combine(board.Folder, "klein.yaml"), inhalt)
            Dim fkl As New Fluidcom, text As String = Nothing
            Assert.True(fkl.download_to_ram("klein.yaml", 1000, text))
            Assert.Equal(inhalt, text)
            Dim xm As New XModem With {.Filename = "klein.yaml"}
            xm.receive_file()
            ' receive_file returns before the transfer ends. WaitFor runs the window messages
            ' until done is set or ten seconds pass.
            board.WaitFor(Function() xm.done)
            Dim konsole As New Testkonsole, ziel = Path.GetTempFileName()
            ' Putting the XModem bytes into the console's private alldata lets
            ' check_received_data_to_file work on them without the console talking to the board.
            GetType(Testkonsole).GetField("alldata", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(konsole, xm.empfangene_Daten)
            GetType(Testkonsole).GetMethod("check_received_data_to_file", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(konsole, {ziel, 1000})
            Assert.Equal(inhalt, File.ReadAllText(ziel))
            File.Delete(ziel)
        End Using
    End Sub

    <Fact>
    Public Sub A_download_from_a_board_in_alarm_ends_when_the_unlock_is_declined()
        Using board As New Board(alarm:=True)
            ' With alarm the board starts in alarm. Every message box is now answered No, which
            ' declines the unlock. Finally puts back OK, because Antwort is shared by all tests.
            Board.Antwort = DialogResult.No
            Try
                Dim xm As New XModem With {.Filename = "config.yaml"}
                xm.receive_file()
                board.WaitFor(Function() xm.done)
                ' WaitFor also returns after its ten seconds, so done is checked before erg. This
                ' separates "ended and failed" from "never ended".
                Assert.True(xm.done)
                Assert.False(xm.erg)
            Finally
                Board.Antwort = DialogResult.OK
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Deleting_a_missing_file_times_out_and_the_next_command_runs()
        Using board As New Board
            Dim fkl As New Fluidcom
            Assert.False(fkl.delete_file("fehlt.yaml"))
            ' The timeout message box was answered automatically, and its text was recorded in
            ' Meldungen.
            Assert.Contains("Zeitüberschreitung bei der Befehlsausführung", Board.Meldungen)
            ' A listing that still works afterwards shows that the timed-out command left the port
            ' usable for the next one.
            Assert.NotEqual(-1, Listed(fkl, "config.yaml"))
        End Using
    End Sub

    <Fact>
    Public Sub Backup_saves_the_board_file_to_documents()
        Using board As New Board
            ' 1000 bytes: the end of the file lies near the end of its only block.
            File.WriteAllText(Path.Combine(board.Folder, "klein.yaml"), New String("a"c, 999) & vbLf)
            Dim fkl As New Fluidcom
            Dim ordner = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Garsatra")
            ' Files that already exist are remembered, so Single finds exactly the one file the
            ' backup added. It fails if none or several appeared.
            Dim vorher = If(Directory.Exists(ordner), Directory.GetFiles(ordner), {})
            Assert.True(fkl.makebck("klein.yaml", Listed(fkl, "klein.yaml")))
            Dim neu = Directory.GetFiles(ordner).Except(vorher).Single()
            Assert.Equal(File.ReadAllBytes(Path.Combine(board.Folder, "klein.yaml")), File.ReadAllBytes(neu))
            ' Deleted so that later runs again find exactly one new file.
            File.Delete(neu)
        End Using
    End Sub

    <Fact>
    Public Sub Active_configuration_is_read_and_a_file_deleted()
        Using board As New Board
            File.WriteAllText(Path.Combine(board.Folder, "alt.yaml"), "x")
            Dim fkl As New Fluidcom, data As String() = Nothing, name As String = Nothing
            Assert.True(fkl.get_aktiv_konfig(data, name))
            Assert.Equal("config.yaml", name)
            ' The lines keep their indentation as in the file.
            Assert.Contains("  idle_ms: 255", data)
            Assert.True(fkl.delete_file("alt.yaml"))
            Assert.False(File.Exists(Path.Combine(board.Folder, "alt.yaml")))
        End Using
    End Sub

    <Fact>
    Public Sub Port_choice_lists_the_board_and_stores_the_chosen_port()
        ' The pty is linked at a /dev path instead of the temporary folder; the test expects that
        ' path among the port items.
        Using board As New Board("/dev/ttyUSB8")
            ' A new form rather than the default instance, so its port list starts empty.
            Dim form As New Form1
            GetType(Form1).GetMethod("refresh_ports", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, Nothing)
            ' Cleared after refresh_ports so that the selection changes below reach the settings
            ' and serportname, as the following assertions need.
            GetType(Form1).GetField("blocken", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, False)
            Dim items = form.ToolStripComboBox1.Items
            Assert.Equal("...Liste aktualisieren", items(items.Count - 1))
            ' Board's constructor already set serportname to the link. Clearing it makes the next
            ' assertion depend on the selection.
            serportname = ""
            form.ToolStripComboBox1.SelectedIndex = items.IndexOf(board.Link)
            Assert.Equal(board.Link, SelneVel.My.MySettings.Default.meinport)
            Assert.Equal(board.Link, serportname)
            ' Choosing the last item, the refresh entry, must leave the board's port shown.
            form.ToolStripComboBox1.SelectedIndex = items.Count - 1
            Assert.Equal(board.Link, form.ToolStripComboBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Konsole_lists_files_runs_commands_and_frees_the_port_on_closing()
        Using board As New Board
            File.WriteAllText(Path.Combine(board.Folder, "neu.yaml"), "x")
            Dim konsole As New Testkonsole
            konsole.Show()
            board.WaitFor(Function() konsole.ListBox1.Items.Count = 2)
            ' 3343 is the size of the default configuration copied in by Board.
            Assert.Equal({"config.yaml           SIZE:3343", "neu.yaml           SIZE:1"}, konsole.ListBox1.Items.Cast(Of String)())
            konsole.TabControl1.SelectedTab = konsole.TabPage1
            konsole.TextBox2.Text = "$T"
            konsole.Button1.PerformClick()
            board.WaitFor(Function() konsole.TextBox1.Text.Contains("State 0"))
            Assert.Contains("State 0", konsole.TextBox1.Text)
            ' After Close, a new port opens the same link and gets a full answer, which shows that
            ' the console let go of the port.
            konsole.Close()
            Dim port As New MonoSerialPort(board.Link)
            port.Open()
            port.Write("$T" & vbCr)
            Dim antwort = ""
            board.WaitFor(Function()
                              ' ReadExisting returns "" while nothing waits, so the reply is built
                              ' up across polls until it ends with "ok".
                              antwort &= port.ReadExisting()
                              Return antwort.EndsWith("ok" & vbCrLf)
                          End Function)
            port.Close()
            Assert.Equal("State 0 (Idle)" & vbCrLf & "ok" & vbCrLf, antwort)
        End Using
    End Sub
End Class
