' Drives a serial console to a board at 115200 baud, 8N1: typed lines and button commands go out
' terminated by CR, and replies are shown in TextBox1 and collected in input. Two DataReceived
' handlers take turns, swapped by toggle_to_console and toggle_to_ordercheck. The console handler
' only echoes, while comvalidator waits for the echoed command in Befehlsanforderung plus a
' trailing "ok" and then acts on file listing, deletion or config selection. Uploads and downloads
' go through XModem objects in 1024-byte blocks, each framed as 0x02, block number, its
' complement, data and a two-byte CRC. The serial port is closed for a transfer and reopened
' afterwards, and received blocks are checked again by CRC here before the file is written.
Imports System.IO
Imports System.IO.Ports
Public Class Testkonsole
    ''' <summary>
    ''' Opened in Load with the console handler attached; the transfer click handlers close it and
    ''' open it again before they return.
    ''' </summary>
    Dim mySerialPort As New MonoSerialPort(serportname)
    ''' <summary>
    ''' Collects every chunk received since the last reset. comvalidator matches against this whole
    ''' text, not the latest chunk, so callers clear it just before writing a command.
    ''' </summary>
    Dim input As String
    Dim paketbuffer(1028) As Byte
    ''' <summary>
    ''' Raw received chunks of a download, joined and scanned for framed blocks by the check
    ''' functions.
    ''' </summary>
    Dim alldata As New List(Of Byte())
    ''' <summary>
    ''' Data parts of the blocks that passed the CRC check, in order.
    ''' </summary>
    Dim checked_and_union_data As New List(Of Byte())
    Dim downlaod As Boolean = False
    Dim upload As Boolean = False

    ''' <summary>
    ''' Echoed command that comvalidator expects at the start of input, for example
    ''' "$Localfs/Delete=conf.yaml" without its CR.
    ''' </summary>
    Dim Befehlsanforderung As String
    ''' <summary>
    ''' Holds at most one entry: the full raw listing reply, which fill_file_list parses.
    ''' </summary>
    Dim File_list_controller As New List(Of String)
    Dim Filenametosave As String
    ''' <summary>
    ''' Polled in a busy loop by BackgroundWorker1_DoWork, which resets it after each answered
    ''' frame.
    ''' </summary>
    Dim Answerfromboard As Boolean = False
    Dim beginntransfer As Boolean = False
    ''' <summary>
    ''' Upload frames built in Button3_Click_1, one for each 1024-byte data block.
    ''' </summary>
    Dim packetbloecke As New List(Of senddata_)
    Dim nameon_board As String

    ''' <summary>
    ''' Its Tick cancels a running transfer through cancel_ and restores console mode and the
    ''' buttons; Load sets the interval to 15 s.
    ''' </summary>
    Private WithEvents watchdog As New Windows.Forms.Timer
    ''' <summary>
    ''' Set by the watchdog. Every wait loop in the worker checks it and jumps to the cleanup label.
    ''' </summary>
    Dim cancel_ As Boolean = False
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        input = ""
        TextBox1.Clear()

    End Sub

    ''' <summary>
    ''' The console handler is attached before Open, so no early data is missed. refresh_files then
    ''' switches to command mode and requests the file list, so the list box fills once that reply
    ''' ends with ok.
    ''' </summary>
    Private Sub Testkonsole_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        mySerialPort.BaudRate = 115200
        mySerialPort.Parity = Parity.None
        mySerialPort.StopBits = StopBits.One
        mySerialPort.DataBits = 8
        mySerialPort.Handshake = Handshake.None
        mySerialPort.RtsEnable = False
        AddHandler mySerialPort.DataReceived, AddressOf DataReceivedHandler
        mySerialPort.Open()
        File_list_controller.Clear()
        ListBox1.Items.Clear()
        refresh_files()
        watchdog.Interval = 15000
        setlblTxt("", Label1)


    End Sub

    ''' <summary>
    ''' Console mode handler. It runs on the serial port's event thread, so it updates the text box
    ''' through setTxt and not by direct assignment. ReadExisting returns whatever is buffered, so
    ''' one reply may arrive over several calls.
    ''' </summary>
    Private Sub DataReceivedHandler(
                            ByVal sender As Object,
                            ByVal e As SerialDataReceivedEventArgs)

        Dim indata As String = CType(sender, SerialPort).ReadExisting()

        Console.WriteLine("Data Received:")
        Console.Write(indata)

        setTxt(TextBox1.Text + indata, TextBox1)
        input = input + indata
    End Sub

    ''' <summary>
    ''' Command mode handler. Because a reply arrives in pieces, it tests the collected input again
    ''' on each chunk, and a case acts only once input starts with the expected echo and ends with
    ''' "ok" CRLF. Example: a chunk "$LocalFS/List" CRLF "[FILE: a.yaml|SIZE:120]" CRLF does
    ''' nothing, and a following "ok" CRLF triggers the list parse.
    ''' </summary>
    Private Sub comvalidator(
                            ByVal sender As Object,
                            ByVal e As SerialDataReceivedEventArgs)

        Dim indata As String = CType(sender, SerialPort).ReadExisting()


        setTxt(TextBox1.Text + indata, TextBox1)
        input = input + indata

        ' Any "error" in the text so far, in any letter case, switches back to console mode, but
        ' the Select below still runs on the same input.
        If input.ToLower.Contains("error") Then
            MsgBox("Fehler bei der Verarbeitung des Befehls: " & Befehlsanforderung)
            toggle_to_console()
        End If


        ' Select Case True runs only the first Case whose condition holds. The Contains tests are
        ' case sensitive and match the exact spellings the senders use.
        Select Case True

            Case input.Contains("$LocalFS/List")

                If input.StartsWith(Befehlsanforderung) And input.EndsWith("ok" & vbCrLf) Then
                    File_list_controller.Clear()
                    ' input is stored whole, including the echo, and is not cleared here.
                    File_list_controller.Add(input)
                    fill_file_list()
                    toggle_to_console()
                End If
            Case input.Contains("$Localfs/Delete=")
                If input.StartsWith(Befehlsanforderung) And input.EndsWith("ok" & vbCrLf) Then
                    input = ""
                    ' Waits 800 ms on the serial thread before asking for the new list, then
                    ' clears the list box. refresh_files attaches comvalidator again, so this
                    ' method also handles the listing reply.
                    Threading.Thread.Sleep(800)
                    setlbxclear("kill", ListBox1)
                    refresh_files()
                End If

            ' Selecting a config needs no follow-up; it only returns to console mode.
            Case input.Contains("$Config/")
                If input.StartsWith(Befehlsanforderung) And input.EndsWith("ok" & vbCrLf) Then
                    input = ""
                    toggle_to_console()
                End If


        End Select


    End Sub

    ''' <summary>
    ''' Removes both handlers before adding comvalidator, so only one handler is left attached,
    ''' whichever mode was active before.
    ''' </summary>
    Private Sub toggle_to_ordercheck()
        Try
            RemoveHandler mySerialPort.DataReceived, AddressOf comvalidator

        Catch ex As Exception

        End Try

        Try
            RemoveHandler mySerialPort.DataReceived, AddressOf DataReceivedHandler

        Catch ex As Exception

        End Try

        AddHandler mySerialPort.DataReceived, AddressOf comvalidator

    End Sub
    ''' <summary>
    ''' Mirror of toggle_to_ordercheck: leaves only the console handler attached.
    ''' </summary>
    Private Sub toggle_to_console()
        Try
            RemoveHandler mySerialPort.DataReceived, AddressOf comvalidator

        Catch ex As Exception

        End Try

        Try
            RemoveHandler mySerialPort.DataReceived, AddressOf DataReceivedHandler

        Catch ex As Exception

        End Try

        AddHandler mySerialPort.DataReceived, AddressOf DataReceivedHandler
    End Sub
    ''' <summary>
    ''' Sends a form feed before closing the port.
    ''' </summary>
    Private Sub Testkonsole_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        mySerialPort.Write(vbFormFeed)

        mySerialPort.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        mySerialPort.Write("$LocalFS/List" & vbCr)
    End Sub

    ''' <summary>
    ''' Each delegate and setter pair below marshals a control update. Called from another thread,
    ''' the setter calls itself again on the control's UI thread through Invoke, which blocks until
    ''' done. On the UI thread it updates the control directly.
    ''' </summary>
    Private Delegate Sub setlblTxtInvoker(ByVal text As String, ByVal lbl As Label)
    Private Sub setlblTxt(text As String, lbl As Label)

        If lbl.InvokeRequired Then
            Dim d As New setlblTxtInvoker(AddressOf setlblTxt)
            lbl.Invoke(d, New Object() {text, lbl})

        Else

            lbl.Text = text
            lbl.Refresh()
        End If

    End Sub


    Private Delegate Sub settbTxtInvoker(ByVal text As String, ByVal box As TextBox)
    Private Sub setTxt(text As String, box As TextBox)

        If box.InvokeRequired Then
            Dim d As New settbTxtInvoker(AddressOf setTxt)
            box.Invoke(d, New Object() {text, box})

        Else

            box.Text = text

        End If

    End Sub
    Private Delegate Sub setlbxInvoker(ByVal text As String, ByVal lbx As ListBox)
    Private Sub setlbx(text As String, lbx As ListBox)

        If lbx.InvokeRequired Then
            Dim d As New setlbxInvoker(AddressOf setlbx)
            lbx.Invoke(d, New Object() {text, lbx})

        Else

            ' Sorting is switched on after each add, so the list shows file names in alphabetical
            ' order.
            lbx.Items.Add(text)
            lbx.Sorted = True

        End If

    End Sub
    Private Delegate Sub setlbxclearInvoker(ByVal text As String, ByVal lbx As ListBox)
    Private Sub setlbxclear(text As String, lbx As ListBox)

        If lbx.InvokeRequired Then
            Dim d As New setlbxclearInvoker(AddressOf setlbxclear)
            lbx.Invoke(d, New Object() {text, lbx})

        Else
            ' The text argument is ignored; callers pass a placeholder.
            lbx.Items.Clear()
            lbx.Refresh()

        End If

    End Sub


    Private Delegate Sub setpgbInvoker(ByVal val_ As Integer, pgb As ProgressBar)
    Private Sub setpgb(val_ As Integer, pgb As ProgressBar)

        If pgb.InvokeRequired Then
            Dim d As New setpgbInvoker(AddressOf setpgb)
            pgb.Invoke(d, New Object() {val_, pgb})

        Else

            pgb.Value = val_
            pgb.Refresh()

        End If

    End Sub


    Private Delegate Sub setbtnInvoker(ByVal val_ As Boolean, btn As Button)
    Private Sub setbtn(val_ As Boolean, btn As Button)

        If btn.InvokeRequired Then
            Dim d As New setbtnInvoker(AddressOf setbtn)
            btn.Invoke(d, New Object() {val_, btn})

        Else

            btn.Enabled = val_
            btn.Refresh()

        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        mySerialPort.Write("$cd" & vbCr)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)
        downlaod = True
        input = ""
        mySerialPort.Write("$Xmodem/Send=conf2.yaml" & vbCr)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
        mySerialPort.Write("$Xmodem/Receive=conf5.yaml" & vbCr)
        upload = True

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)
        alldata.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds a download. It joins all received chunks, then scans for blocks laid out as 0x02,
    ''' block number, 0xFF minus block number, 1024 data bytes, CRC high byte and CRC low byte. i
    ''' points at the first data byte, so the header sits at i-3 to i-1 and the CRC at i+1024 and
    ''' i+1025. A matched block raises index and moves i forward by 1000, which leaves the scan just
    ''' short of the next header; it then finds that header byte by byte.
    ''' </summary>
    Private Function check_received_data() As Boolean
        checked_and_union_data.Clear()

        Dim ready As Boolean = False

        Dim zu_pruefende_daten As New List(Of Byte)
        Dim index As Integer
        Dim CRC16 As New CRC16CCITT(CRC16CCITT.InitialCRCValue.Zeroes)

        For Each datablock As Byte() In alldata
            For i As Integer = 0 To datablock.Length - 1
                zu_pruefende_daten.Add(datablock(i))
            Next
        Next

        index = 1

        For i As Integer = 3 To zu_pruefende_daten.Count - 1
            If (zu_pruefende_daten(i - 3) = 2) And (zu_pruefende_daten(i - 2) = (index)) And (zu_pruefende_daten(i - 1) = ((&HFF) - (index))) And (i >= 3) Then

                Dim daten_pruef_block(1023) As Byte

                For ip As Integer = 0 To 1023
                    daten_pruef_block(ip) = zu_pruefende_daten(i + ip)
                Next

                ' X2 gives at least two hex digits, so the string is padded to four and split into
                ' a high and a low byte. Example: CRC 0x1A3 formats as "1A3", becomes "01A3" and
                ' gives 0x01 and 0xA3.
                Dim crc_ As String = Format(CRC16.ComputeCheckSum(daten_pruef_block), "X2")
                If crc_.Length = 3 Then
                    crc_ = "0" & crc_
                End If
                If crc_.Length = 2 Then
                    crc_ = "00" & crc_
                End If
                Dim crc_upper As Byte = Convert.ToInt16(Strings.Left(crc_, 2), 16)
                Dim crc_lower As Byte = Convert.ToInt16(Strings.Right(crc_, 2), 16)

                If (zu_pruefende_daten(i + 1024) = crc_upper) And (zu_pruefende_daten(i + 1025) = crc_lower) Then
                    checked_and_union_data.Add(daten_pruef_block)
                    index = index + 1
                    i = i + 1000
                    If zu_pruefende_daten(i + 1023) = &H1A Then
                        ready = True
                        Exit For
                    End If

                End If
            End If

            If ready Then
                Exit For

            End If
        Next

        ' Joins the verified blocks, removes every 0x1A byte wherever it occurs, and writes the
        ' result to Filenametosave before restoring console mode and the buttons.
        If ready Then

            'Lösche END Sequenz

            Dim List_of_bytes As New List(Of Byte)

            For Each bloecke As Byte() In checked_and_union_data
                For Each einzelbyte As Byte In bloecke
                    List_of_bytes.Add(einzelbyte)
                Next
            Next
            For t As Integer = List_of_bytes.Count - 1 To 0 Step -1

                If List_of_bytes(t) = &H1A Then
                    List_of_bytes.RemoveAt(t)

                End If

            Next
            Dim zusammengesetzte_daten() As Byte = List_of_bytes.ToArray

            File.WriteAllBytes(Filenametosave, zusammengesetzte_daten)

            setpgb(ProgressBar1.Maximum, ProgressBar1)

            toggle_to_console()


            togglebuttons(True)
            setlblTxt("", Label1)

        End If

    End Function

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        File_list_controller.Clear()
        ListBox1.Items.Clear()
        refresh_files()
    End Sub

    ''' <summary>
    ''' Switches to command mode and clears input before writing, so comvalidator sees the reply
    ''' from its start. A tab goes out ahead of the command. Befehlsanforderung holds the command
    ''' without its CR, to match the echoed text.
    ''' </summary>
    Private Sub refresh_files()
        File_list_controller.Clear()
        toggle_to_ordercheck()
        input = ""
        mySerialPort.Write(vbTab)
        mySerialPort.Write("$LocalFS/List" & vbCr)
        Befehlsanforderung = "$LocalFS/List"

    End Sub
    ''' <summary>
    ''' Example: the line LF "[FILE: conf.yaml|SIZE:512]" becomes "conf.yaml", 11 spaces,
    ''' "SIZE:512". The 11-space run replaces the pipe, and the delete, config and download handlers
    ''' split on it to get the name and the size.
    ''' </summary>
    Private Sub fill_file_list()
        ' Splitting on CR leaves the LF of each CRLF at the start of the next line. It is removed
        ' below, after the echoed command, as Mono's list box shows it as a line break.
        Dim zeilen() As String = Split(File_list_controller(0), vbCr, , CompareMethod.Binary)
        setlbxclear("kill", ListBox1)
        For Each zeile As String In zeilen
            ' Lines without the file marker, such as a bare echo or "ok", are skipped.
            If zeile.Contains("[FILE: ") Then
                Dim dateiname As String
                dateiname = Replace(zeile, "[FILE: ", "", 1, , CompareMethod.Binary)
                dateiname = Replace(dateiname, "]", "", 1, , CompareMethod.Binary)
                dateiname = Replace(dateiname, vbCr, "", 1, , CompareMethod.Binary)
                dateiname = Replace(dateiname, "$LocalFS/List" & vbLf, "", 1, , CompareMethod.Binary)
                dateiname = Replace(dateiname, vbLf, "", 1, , CompareMethod.Binary)
                dateiname = Replace(dateiname, "|", "           ", 1, , CompareMethod.Binary)
                setlbx(dateiname, ListBox1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Takes the file name from the first field of the selected entry and strips any LF left in it.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        If ListBox1.SelectedItem = Nothing Then Exit Sub

        Dim File_Data() As String = Split(ListBox1.SelectedItem, "           ", , CompareMethod.Binary)
        Dim result As DialogResult = MessageBox.Show("Datei löschen?", Replace(File_Data(0), vbLf, "", 1, , CompareMethod.Binary) & " wirklich löschen?", MessageBoxButtons.YesNo)
        If result <> DialogResult.Yes Then
            Exit Sub
        End If

        ' Command mode and a cleared input must be in place before the write, so the whole reply
        ' can be matched. Befehlsanforderung gets the command without its CR.
        toggle_to_ordercheck()
        input = ""
        mySerialPort.Write("$Localfs/Delete=" & Replace(File_Data(0), vbLf, "", 1, , CompareMethod.Binary) & vbCr)
        Befehlsanforderung = "$Localfs/Delete=" & Replace(File_Data(0), vbLf, "", 1, , CompareMethod.Binary)

    End Sub

    Private Function download_File(filename As String, size As Integer)

        downlaod = True
        input = ""
        mySerialPort.Write("$Xmodem/Send=" & filename & vbCr)

    End Function

    ''' <summary>
    ''' Same flow as delete, but sends "$Config/Filename=" with the chosen name. comvalidator's
    ''' "$Config/" case returns to console mode once it sees "ok".
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click

        If ListBox1.SelectedItem = Nothing Then Exit Sub
        Dim File_Data() As String = Split(ListBox1.SelectedItem, "           ", , CompareMethod.Binary)
        Dim result As DialogResult = MessageBox.Show("Datei als Standart Konfiguration setzen?", Replace(File_Data(0), vbLf, "", 1, , CompareMethod.Binary) & " als Konfiguration setzen?", MessageBoxButtons.YesNo)
        If result <> DialogResult.Yes Then
            Exit Sub
        End If

        toggle_to_ordercheck()
        input = ""
        mySerialPort.Write("$Config/Filename=" & Replace(File_Data(0), vbLf, "", 1, , CompareMethod.Binary) & vbCr)
        Befehlsanforderung = "$Config/Filename=" & Replace(File_Data(0), vbLf, "", 1, , CompareMethod.Binary)

    End Sub


    ''' <summary>
    ''' Upload sender driven by flags. It waits for beginntransfer, then writes each prepared
    ''' 1029-byte frame and spins until Answerfromboard is set, clearing that flag before the next
    ''' frame. Every wait checks cancel_, and on cancel jumps to abbruch, where the normal path also
    ''' ends.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        While (beginntransfer = False)

            If cancel_ Then
                GoTo abbruch

            End If

        End While
        beginntransfer = False


        For Each datapacket In packetbloecke



            ' Each attempt writes the whole frame, pauses 200 ms, then waits. The inner wait ends
            ' only on an answer or a cancel, and an answer advances the progress bar and moves on
            ' to the next frame.
            For s1 As Integer = 0 To 4
                If cancel_ Then
                    GoTo abbruch

                End If
                mySerialPort.Write(datapacket.data_to_send.ToArray, 0, datapacket.data_to_send.Count)
                If cancel_ Then
                    GoTo abbruch

                End If
                Threading.Thread.Sleep(200)

                While Answerfromboard = False

                    If cancel_ Then
                        GoTo abbruch

                    End If

                End While
                If (Answerfromboard) Then

                    setpgb(ProgressBar1.Value + 1, ProgressBar1)
                    Answerfromboard = False
                    Exit For

                End If
            Next

        Next

        ' A single 0x04 byte (EOT) ends the transfer; only the first element of the two-element
        ' array is written.
        Dim eot(1) As Byte
        eot(0) = &H4
        mySerialPort.Write(eot, 0, 1)

        setpgb(ProgressBar1.Value + 1, ProgressBar1)
        cancel_ = False
        ' Back in console mode, the wait ends when the echoed text in TextBox1 ends with "ok"
        ' CRLF, after which the file list is refreshed.
        toggle_to_console()
        While Not TextBox1.Text.EndsWith("ok" & vbCrLf)
            If cancel_ Then

                GoTo abbruch
            End If

        End While

        refresh_files()

' Shared cleanup for both a normal end and a cancel: it resets the flags, stops the watchdog and
' restores the UI.
abbruch:
        cancel_ = False
        upload = False

        watchdog.Stop()
        watchdog.Enabled = False

        togglebuttons(True)
        setlblTxt("", Label1)


    End Sub

    ''' <summary>
    ''' Runs on the UI thread as a WinForms timer. Setting cancel_ lets the worker's loops leave
    ''' through abbruch.
    ''' </summary>
    Private Sub watchdog_Tick(sender As Object, e As EventArgs) Handles watchdog.Tick
        cancel_ = True

        watchdog.Stop()
        watchdog.Enabled = False
        toggle_to_console()
        togglebuttons(True)
    End Sub
    ''' <summary>
    ''' Switches only Buttons that are direct children of the two tab pages; buttons inside nested
    ''' containers keep their state.
    ''' </summary>
    Private Sub togglebuttons(bool_ As Boolean)

        For Each btn As Control In TabPage1.Controls

            If TypeOf btn Is Button Then
                setbtn(bool_, btn)

            End If

        Next
        For Each btn As Control In TabPage2.Controls

            If TypeOf btn Is Button Then
                setbtn(bool_, btn)

            End If

        Next
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged

    End Sub


    ''' <summary>
    ''' Enter sends the typed line with a CR. SuppressKeyPress keeps the key from reaching the text
    ''' box. Empty lines are not sent.
    ''' </summary>
    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown


        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            If TextBox2.Text <> "" Then
                input = ""
                e.SuppressKeyPress = True
                mySerialPort.Write(TextBox2.Text & vbCr)


            End If

        End If


    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox2.Text <> "" Then
            input = ""

            mySerialPort.Write(TextBox2.Text & vbCr)


        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        TextBox1.Text = ""
        input = ""
    End Sub

    ''' <summary>
    ''' Builds XMODEM-1K-style frames for a chosen local file, asks for the file name on the board,
    ''' and passes the frames to an XModem sender through send_data. It polls that sender on the UI
    ''' thread until it is done. The serial port is closed first and reopened on each way out.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click

        If mySerialPort.IsOpen Then
            mySerialPort.Close()

        End If

        If Form1.OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            setpgb(0, ProgressBar1)
            ProgressBar1.Visible = True
            togglebuttons(False)

            setlblTxt("Übertragung wird initialisiert", Label1)


            Dim data_to_send() As Byte = File.ReadAllBytes(Form1.OpenFileDialog1.FileName)

            Dim filesize As Integer = data_to_send.Length


            packetbloecke.Clear()


            'Fill Packet Blocks with Empty Data
            Dim blocks_required As Integer
            ' The block count is the size divided by 1024, rounded up. The whole-number part is
            ' read from the decimal string, with a comma mapped to a dot so either separator
            ' works. Example: 2500 bytes gives 2.44140625, so "2" plus 1 makes 3 blocks; 2048
            ' bytes gives exactly 2; an empty file gives 0.
            If (data_to_send.Length Mod 1024) > 0 Then
                blocks_required = CInt(Split(Replace((filesize / 1024).ToString, ",", "."), ".")(0)) + 1
            Else
                blocks_required = filesize / 1024
            End If

            ' Every block starts as 1024 bytes of 0x1A, so the unused tail of the last block stays
            ' padding after the copy below. Example: with 2500 bytes the third block holds 452
            ' data bytes and 572 padding bytes.
            For p1 As Integer = 0 To blocks_required - 1
                packetbloecke.Add(New senddata_)
                For p2 As Integer = 0 To 1023
                    packetbloecke(p1).block.Add(&H1A)
                Next
            Next

            Dim counter_ As Integer
            Dim blocknumber_ As Integer
            counter_ = 0
            blocknumber_ = 0
            For Each B As Byte In data_to_send

                ' counter_ runs from 0 to 1023 within a block, then rolls over into the next
                ' block.
                packetbloecke(blocknumber_).block(counter_) = B
                counter_ = counter_ + 1
                If counter_ = 1024 Then
                    blocknumber_ = blocknumber_ + 1
                    counter_ = 0

                End If

            Next


            For g1 As Integer = 0 To blocks_required - 1

                'Add CRC Checksum
                Dim CRC16 As New CRC16CCITT(CRC16CCITT.InitialCRCValue.Zeroes)
                ' Same CRC16-CCITT with zero start value and the same high-then-low split as the
                ' receive check, so each block can be verified on the other end.
                Dim crc_ As String = Format(CRC16.ComputeCheckSum(packetbloecke(g1).block.ToArray), "X2")
                If crc_.Length = 3 Then
                    crc_ = "0" & crc_
                End If
                If crc_.Length = 2 Then
                    crc_ = "00" & crc_
                End If
                Dim crc_upper As Byte = Convert.ToInt16(Strings.Left(crc_, 2), 16)
                Dim crc_lower As Byte = Convert.ToInt16(Strings.Right(crc_, 2), 16)

                packetbloecke(g1).crc.Add(crc_upper)
                packetbloecke(g1).crc.Add(crc_lower)


            Next

            'Generate Header till blocks_required
            For g2 As Integer = 0 To blocks_required - 1
                ' Header: 0x02, the block number counted from 1, then 255 minus that number.
                ' Example: the third block gets 02 03 FC.
                packetbloecke(g2).Header.Add(&H2)
                packetbloecke(g2).Header.Add(g2 + 1)
                packetbloecke(g2).Header.Add(&HFF - (g2 + 1))


            Next

            ' Each frame is header, data and CRC in that order: 3 + 1024 + 2 = 1029 bytes.
            For toSendIndex As Integer = 0 To blocks_required - 1
                For Each b1 As Byte In packetbloecke(toSendIndex).Header
                    packetbloecke(toSendIndex).data_to_send.Add(b1)
                Next

                For Each b2 As Byte In packetbloecke(toSendIndex).block
                    packetbloecke(toSendIndex).data_to_send.Add(b2)
                Next

                For Each b3 As Byte In packetbloecke(toSendIndex).crc
                    packetbloecke(toSendIndex).data_to_send.Add(b3)
                Next

            Next

            ' One extra step for the EOT. This maximum is replaced by send_data.Count once sending
            ' starts.
            ProgressBar1.Maximum = packetbloecke.Count + 1
            ProgressBar1.Value = 0

            ' An empty answer, which includes Cancel, stops before any transfer and restores the
            ' label, the buttons and the port.
            nameon_board = InputBox("Dateiname auf dem Board?", "Name zum speichern eingeben:", "")

            If nameon_board = "" Then
                setlblTxt("", Label1)
                togglebuttons(True)
                mySerialPort.Open()
                Exit Sub

            End If

            ' A name that does not end in .yaml, in any letter case, loses every dot and gets
            ' .yaml added. Example: "conf.v2.yml" becomes "confv2yml.yaml" and "test" becomes
            ' "test.yaml".
            If Not nameon_board.ToLower.EndsWith(".yaml") Then
                If nameon_board.Contains(".") Then
                    nameon_board = Replace(nameon_board, ".", "", 1, , CompareMethod.Binary)
                    nameon_board = nameon_board + ".yaml"
                Else
                    nameon_board = nameon_board + ".yaml"

                End If

            End If

            ' send_data receives the prepared frames before send_file is called.
            Dim senden As New XModem
            send_data = packetbloecke
            senden.Filename = nameon_board
            senden.send_file()
            ProgressBar1.Maximum = send_data.Count
            ' This loop blocks the UI thread, so it refreshes the label and the bar itself every
            ' 50 ms until the sender reports done.
            While senden.done = False
                setlblTxt(senden.Status, Label1)
                setpgb(senden.progress, ProgressBar1)
                Label1.Refresh()
                ProgressBar1.Refresh()
                Threading.Thread.Sleep(50)
            End While

            togglebuttons(True)

            mySerialPort.Open()

        Else
            mySerialPort.Open()

        End If

    End Sub

    ''' <summary>
    ''' Downloads the selected board file through an XModem receiver, then checks the received
    ''' chunks by CRC and against the listed size before saving. The port is closed for the transfer
    ''' and reopened afterwards, also when nothing is selected or the dialog is cancelled.
    ''' </summary>
    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click
        If mySerialPort.IsOpen Then
            mySerialPort.Close()

        End If

        If ListBox1.SelectedItem <> Nothing Then

            If Form1.SaveFileDialog2.ShowDialog() = DialogResult.OK Then

                cancel_ = False
                togglebuttons(False)
                setlblTxt("Download wird initialisiert", Label1)

                ProgressBar1.Maximum = 10

                ProgressBar1.Value = 0
                ProgressBar1.Refresh()

                alldata.Clear()

                Dim File_Data() As String = Split(ListBox1.SelectedItem, "           ", , CompareMethod.Binary)
                Dim Anzahl_Pakete As Integer
                ' The size comes from the "SIZE:" field of the list entry. Both branches compute
                ' size / 1024 + 1 as a Double, rounded to Integer on assignment; for example 2500
                ' gives about 3.44, stored as 3. This value only sets the progress bar maximum.
                If CType(Replace(File_Data(1), "SIZE:", "", 1, , CompareMethod.Binary), Integer) Mod 1024 > 0 Then
                    Anzahl_Pakete = ((CType(Replace(File_Data(1), "SIZE:", "", 1, , CompareMethod.Binary), Integer)) / 1024) + 1

                Else
                    Anzahl_Pakete = ((CType(Replace(File_Data(1), "SIZE:", "", 1, , CompareMethod.Binary), Integer)) / 1024) + 1

                End If

                ProgressBar1.Maximum = Anzahl_Pakete

                Dim empfangen As New XModem
                empfangen.Filename = Replace(File_Data(0), vbLf, "", 1, , CompareMethod.Binary)


                empfangen.receive_file()
                ' Sleep(0) only yields, so the poll repeats as often as the thread is scheduled.
                While empfangen.done = False
                    setlblTxt(empfangen.Status, Label1)
                    setpgb(empfangen.progress, ProgressBar1)
                    Label1.Refresh()
                    ProgressBar1.Refresh()
                    Threading.Thread.Sleep(0)
                End While
                setlblTxt(empfangen.Status, Label1)
                setpgb(empfangen.progress, ProgressBar1)
                Label1.Refresh()
                ProgressBar1.Refresh()
                Threading.Thread.Sleep(50)

                ' Only a transfer flagged as successful is checked and saved; its chunks replace
                ' alldata for the check.
                If empfangen.erg Then
                    alldata = empfangen.empfangene_Daten
                    Filenametosave = Form1.SaveFileDialog2.FileName

                    check_received_data_to_file(Form1.SaveFileDialog2.FileName, CType(Replace(File_Data(1), "SIZE:", "", 1, , CompareMethod.Binary), Integer))
                End If


                ' Runs after every outcome of check_received_data_to_file, including its early
                ' False returns, which do not reset the buttons themselves.
                togglebuttons(True)

                mySerialPort.Open()


            End If


        End If

        If Not mySerialPort.IsOpen Then
            mySerialPort.Open()
        End If


    End Sub


    ''' <summary>
    ''' Works like check_received_data, with these differences: it compares block numbers modulo
    ''' 256, detects the end from the verified block's own last byte, and trims only trailing
    ''' padding. It also checks the total length against bytecnt before writing, and returns False
    ''' if any check fails.
    ''' </summary>
    Private Function check_received_data_to_file(filenamesv As String, bytecnt As Integer) As Boolean

        checked_and_union_data.Clear()

        Dim ready As Boolean = False

        Dim zu_pruefende_daten As New List(Of Byte)
        Dim index As Integer
        Dim CRC16 As New CRC16CCITT(CRC16CCITT.InitialCRCValue.Zeroes)

        For Each datablock As Byte() In alldata
            For i As Integer = 0 To datablock.Length - 1
                zu_pruefende_daten.Add(datablock(i))
            Next
        Next

        index = 1

        For i As Integer = 3 To zu_pruefende_daten.Count - 1
            ' Block numbers wrap like the single header byte. Block 256 is expected as 0x00 with
            ' complement 0xFF, and block 257 as 0x01 with 0xFE.
            If (zu_pruefende_daten(i - 3) = 2) And (zu_pruefende_daten(i - 2) = (index Mod 256)) And (zu_pruefende_daten(i - 1) = ((&HFF) - (index Mod 256))) And (i >= 3) Then

                Dim daten_pruef_block(1023) As Byte

                For ip As Integer = 0 To 1023
                    daten_pruef_block(ip) = zu_pruefende_daten(i + ip)
                Next

                Dim crc_ As String = Format(CRC16.ComputeCheckSum(daten_pruef_block), "X2")
                If crc_.Length = 3 Then
                    crc_ = "0" & crc_
                End If
                If crc_.Length = 2 Then
                    crc_ = "00" & crc_
                End If
                Dim crc_upper As Byte = Convert.ToInt16(Strings.Left(crc_, 2), 16)
                Dim crc_lower As Byte = Convert.ToInt16(Strings.Right(crc_, 2), 16)

                If (zu_pruefende_daten(i + 1024) = crc_upper) And (zu_pruefende_daten(i + 1025) = crc_lower) Then
                    checked_and_union_data.Add(daten_pruef_block)
                    index = index + 1
                    i = i + 1000
                    ' A verified block whose last data byte is 0x1A counts as the final block,
                    ' since uploads pad with 0x1A, and the scan stops there.
                    If daten_pruef_block(1023) = &H1A Then
                        ready = True
                        Exit For
                    End If

                End If
            End If

            If ready Then
                Exit For

            End If
        Next

        If ready Then

            'Lösche END Sequenz

            Dim List_of_bytes As New List(Of Byte)

            For Each bloecke As Byte() In checked_and_union_data
                For Each einzelbyte As Byte In bloecke
                    List_of_bytes.Add(einzelbyte)
                Next
            Next
            ' Strips only the trailing run of 0x1A and stops at the first other byte, so 0x1A
            ' inside the data is kept. Example: data ending 41 1A 1A ends with 41 afterwards.
            For t As Integer = List_of_bytes.Count - 1 To 0 Step -1

                If List_of_bytes(t) = &H1A Then
                    List_of_bytes.RemoveAt(t)
                Else
                    Exit For
                End If

            Next
            Dim zusammengesetzte_daten() As Byte = List_of_bytes.ToArray

            ' The listed size is the only end-to-end check. When the lengths differ, nothing is
            ' written.
            If zusammengesetzte_daten.Count = bytecnt Then
                setlblTxt("Daten erfolgreich wurde geprüft", Label1)

            Else
                setlblTxt("Fehler bei der Datenprüfung, vorgang abgebrochen", Label1)
                Return False

            End If

            ' After writing, the file is read back and its length compared, which catches a short
            ' write.
            File.WriteAllBytes(filenamesv, zusammengesetzte_daten)

            If File.Exists(filenamesv) Then

                If File.ReadAllBytes(filenamesv).Count = zusammengesetzte_daten.Count Then
                    setlblTxt(filenamesv & " erfolgreich gespeichert", Label1)
                Else

                    setlblTxt("Fehler beim speichern", Label1)
                    Return False

                End If
            Else
                setlblTxt("Fehler beim speichern", Label1)
                Return False

            End If

            setpgb(ProgressBar1.Maximum, ProgressBar1)
            ProgressBar1.Refresh()
            ProgressBar1.Refresh()

            TabPage1.Refresh()
            TabPage2.Refresh()
            ' DoEvents lets the refreshed controls paint before the 1.5 s pause, which runs on
            ' this thread as 30 steps of 50 ms.
            Windows.Forms.Application.DoEvents()

            Dim sleeptime As Integer
            While sleeptime <> 1500
                Threading.Thread.Sleep(50)
                sleeptime += 50
            End While
            ' Console mode is restored only on success; the failure returns above leave the
            ' handler state unchanged, and the caller re-enables the buttons.
            toggle_to_console()


            togglebuttons(True)

        Else
            setlblTxt("Fehler bei der Datenprüfung, vorgang abgebrochen", Label1)
            Return False
        End If
        Return True


    End Function

    ''' <summary>
    ''' Keeps the console scrolled to the newest text after every change.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        TextBox1.SelectionStart = TextBox1.Text.Length
        TextBox1.SelectionLength = 0
        TextBox1.ScrollToCaret()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab Is TabPage1 Then
            TextBox1.ScrollToCaret()
        End If

    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' These buttons send fixed commands ending in CR; replies show through whichever handler is
    ''' attached.
    ''' </summary>
    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click
        mySerialPort.Write("$H" & vbCr)

    End Sub

    Private Sub Button6_Click_1(sender As Object, e As EventArgs) Handles Button6.Click
        mySerialPort.Write("$X" & vbCr)

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        mySerialPort.Write("$bye" & vbCr)

    End Sub

    Private Sub Button11_Click_1(sender As Object, e As EventArgs) Handles Button11.Click
        mySerialPort.Write("$T" & vbCr)
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        mySerialPort.Write("$GPIO/Dump" & vbCr)

    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        mySerialPort.Write("$A" & vbCr)
    End Sub
End Class
