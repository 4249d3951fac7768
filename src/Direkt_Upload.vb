' Uploads a YAML configuration to a board over the serial helper classes, with an optional backup
' of an existing file and an optional step that makes the upload the active configuration.
' Button1_Click runs the steps in order and reports each one through ref. It stops at the first
' failure and resets the progress bar. sende_daten_erstellen splits the UTF-8 text into 1024-byte
' XModem-1K style frames and hands them to the sender through send_data. It then waits for the
' transfer to finish.
Imports System.Text
Public Class Direkt_Upload
    ''' <summary>
    ''' Cleared and rebuilt on every send, then assigned to send_data, so it holds only the frames
    ''' of the last upload.
    ''' </summary>
    Dim packetbloecke As New List(Of senddata_) ' Liste der Datenbl bei 1024 Byte
    ''' <summary>
    ''' Must be set before the form loads, since Load copies it into the filename box. It is also
    ''' passed to get_aktiv_konf_name and compared with the target name before the active name is
    ''' changed.
    ''' </summary>
    Public name As String
    Private Sub tb_filename_TextChanged(sender As Object, e As EventArgs) Handles tb_filename.TextChanged
        Dim allowed As String = "1234567890.ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz_-" 'erlaubte zeichen
        ' Commas become dots first, so "conf,yaml" is kept as "conf.yaml" rather than having the
        ' comma stripped.
        If sender.text.contains(",") Then
            sender.text = Replace(sender.text, ",", ".") 'Punkt ersetzen
        End If
        For Each zeichen As Char In sender.text
            If Not allowed.Contains(zeichen) Then 'wenn die zeichen nicht erlaubt sind, löschen
                ' Assigning Text raises TextChanged again, so the nested call re-runs the filter
                ' on the shortened text before this loop continues.
                sender.text = Replace(sender.text, zeichen, "")
            End If
        Next
    End Sub

    Private Sub Direkt_Upload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tb_filename.Text = name
        lbl_name_Text.Text = "Aktive Konfiguration ist der zeit: " & name
        Label2.Text = ""
        ProgressBar1.Value = 0
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' All work runs on the UI thread, so the forced refreshes and DoEvents are what make each
    ''' step's label and progress value visible.
    ''' </summary>
    Private Function ref(text As String, val_ As Integer)
        Label2.Text = text
        ProgressBar1.Value = val_
        Me.Refresh()
        Label2.Refresh()
        ProgressBar1.Refresh()
        Application.DoEvents()
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ser As New Fluidcom
        Dim file_list As New List(Of String) ' Dateiliste des Boards
        ' Steps report values 1 to 8, and the final line sets 9, which fills the bar.
        ProgressBar1.Maximum = 9
        If tb_filename.Text = "" Then
            MsgBox("Bitte Dateinamen eingeben")
            Return
        End If
        ' "conf" becomes "conf.yaml", "conf.YAML" passes unchanged, and "conf.txt" is rejected.
        If Not tb_filename.Text.ToLower.EndsWith(".yaml") Then
            If tb_filename.Text.Contains(".") Then
                MsgBox("Ungültige Dateiendung")
                Return
            Else
                tb_filename.Text &= ".yaml"
            End If
        End If
        If CheckBox1.Checked Then
            ref("Configname abrufen", 1)
            If Not ser.get_aktiv_konf_name(name) Then
                MsgBox("Fehler beim abruf")
                ref("Fehler", 0)
                Return
            End If
            ref("Dateiliste abrufen", 2)
            If ser.get_file_list(file_list) Then
                Dim datei_da As Boolean = False
                Dim datei_size_B As Integer
                Dim file_name As String
                For Each line In file_list
                    ' A board list line is expected as name, a run of spaces, then "SIZE:" and the
                    ' byte count; LF characters are stripped from the name part.
                    Dim line_parts() As String = Split(line, "           ")
                    ref("Prüfen ob Datei bereits vorhanden", 3)

                    ' The match ignores case, and the board's spelling is adopted for the upload.
                    ' If several lines match, the last one wins.
                    If Replace(line_parts(0), vbLf, "").ToLower = tb_filename.Text.ToLower Then
                        tb_filename.Text = Replace(line_parts(0), vbLf, "")
                        file_name = Replace(line_parts(0), vbLf, "")
                        ' The text left after "SIZE:" is converted implicitly to Integer for the
                        ' backup call.
                        datei_size_B = Replace(line_parts(1), "SIZE:", "")
                        datei_da = True
                    End If
                Next
                If datei_da Then
                    ref("Backup starten", 4)
                    If Not ser.makebck(file_name, datei_size_B) Then
                        MsgBox("Fehler beim Backup")
                        ref("Fehler", 0)
                        Return
                    End If
                End If
            Else
                MsgBox("Fehler beim abruf")
                ref("Fehler", 0)
                Return
            End If
        End If
        ref("Neue Konfiguration zusammenstellen", 5)
        Dim text As String
        speichern.save_yaml_string(text)

        Dim file_bytes As Byte() = Encoding.UTF8.GetBytes(text)
        Dim tempnam As String
        ref("Konfiguration senden", 6)
        If sende_daten_erstellen(file_bytes, tb_filename.Text, tempnam) Then
            ' Changing the active name is skipped when the target equals the name given to the
            ' form.
            If CheckBox2.Checked And tb_filename.Text <> name Then 'als aktiven Conofigname setzen
                ref("Kongiguration zuordnen", 7)
                If Not ser.set_aktiv_konf_name(tempnam) Then
                    MsgBox("Fehler beim festlegen des Konfigurationsnamens")
                    ref("Fehler", 0)
                    Return
                End If
                'als aktive Konfiguration zuordnen
            End If
            ref("Konfiguration zuordnen", 8)
            If Not ser.neustart Then
                'Fehler
                ref("Fehler", 0)
                MsgBox("Neustart wurde nicht durchgeführt")
                Return
            End If
        Else
            MsgBox("Fehler beim upload")
            ref("Fehler", 0)
            Return
        End If
        ProgressBar1.Value = ProgressBar1.Maximum
        Label2.Text = "Fertig"
        Application.DoEvents()
        MsgBox("Upload erfolgreich")
        Me.Close()
    End Sub
    Private Function sende_daten_erstellen(ByRef allbytes() As Byte, nameon_board As String, ByRef returnname As String) As Boolean
        'startet den transfer im modus: rx        1024    filename size
        'send_filename

        Dim alle As Integer
        packetbloecke.Clear()

        'neue liste erstellen

        If allbytes.Length Mod 1024 > 0 Then
            ' Rounds up the block count: 2500 bytes gives 2.44…, the integer part 2, plus 1 is 3
            ' blocks. Replacing the comma copes with cultures that print a decimal comma. 2048
            ' bytes takes the Else branch and gives exactly 2 blocks, and 0 bytes gives 0 blocks.
            alle = CInt(Split(Replace((allbytes.Length / 1024).ToString, ",", "."), ".")(0)) + 1
        Else
            alle = CInt(allbytes.Length / 1024)
        End If

        'alle blöcke erstellen
        For i1 = 0 To alle - 1
            packetbloecke.Add(New senddata_)
            For i = 0 To 1023
                ' Pre-filling with 1AH means the unused tail of the last block stays padded. With
                ' 2500 bytes, the third block holds 452 data bytes and 572 padding bytes.
                packetbloecke(i1).block.Add(&H1A) 'block reset mit 1AH - steuerzeichen
            Next
        Next

        Dim anz_bytes_pro_block As Integer = 0
        Dim data_block_nx As Integer = 0
        For Each bx In allbytes
            ' Bytes fill blocks sequentially, and the write index wraps to the next block after
            ' every 1024 bytes.
            packetbloecke(data_block_nx).block(anz_bytes_pro_block) = bx
            anz_bytes_pro_block += 1
            If anz_bytes_pro_block = 1024 Then
                data_block_nx += 1
                anz_bytes_pro_block = 0
            End If
        Next

        'crc berechnen und hinzufügen
        For i2 = 0 To alle - 1
            Dim crc_cc As New CRC16CCITT(CRC16CCITT.InitialCRCValue.Zeroes)


            Dim hexcrc As String = Format(crc_cc.ComputeCheckSum(packetbloecke(i2).block.ToArray), "X2")

            ' The hex text is padded to four digits, so 1B3 becomes 01B3 (upper 01, lower B3) and
            ' A3 becomes 00A3 (upper 00, lower A3). The high byte is sent first.
            If hexcrc.Length = 3 Then
                hexcrc = "0" & hexcrc
            End If
            If hexcrc.Length = 2 Then
                hexcrc = "00" & hexcrc
            End If

            Dim crc_upper As Byte = Convert.ToInt16(Strings.Left(hexcrc, 2), 16)
            Dim crc_lower As Byte = Convert.ToInt16(Strings.Right(hexcrc, 2), 16)
            packetbloecke(i2).crc.Add(crc_upper)
            packetbloecke(i2).crc.Add(crc_lower)
        Next

        'header und z

        For i3 = 0 To alle - 1
            ' Each frame header is STX, the block number starting at 1, and its complement to 255;
            ' the first block gets 1 and 254.
            packetbloecke(i3).Header.Add(&H2)
            packetbloecke(i3).Header.Add(i3 + 1)
            packetbloecke(i3).Header.Add(255 - (i3 + 1))
        Next

        ' Each frame is assembled as 3 header bytes, 1024 data bytes and 2 CRC bytes, 1029 bytes
        ' in total.
        For i5 = 0 To alle - 1

            For Each x In packetbloecke(i5).Header
                packetbloecke(i5).data_to_send.Add(x)
            Next
            For Each x In packetbloecke(i5).block
                packetbloecke(i5).data_to_send.Add(x)
            Next

            For Each x In packetbloecke(i5).crc
                packetbloecke(i5).data_to_send.Add(x)
            Next
        Next


        If nameon_board = "" Then
            MsgBox("Kein Dateiname angegeben")
            Return False
        End If

        ' Button1_Click already guarantees a .yaml ending. Here, any other name with dots loses
        ' all its dots, so "conf.txt" is sent as "conftxt.yaml".
        If Not nameon_board.ToLower.EndsWith(".yaml") Then
            If nameon_board.Contains(".") Then
                nameon_board = Replace(nameon_board, ".", "")
                nameon_board = nameon_board & ".yaml"
                MsgBox("Der Dateiname wurde zu " & nameon_board & "geändert")
            Else
                nameon_board &= ".yaml"
            End If
        End If
        returnname = nameon_board
        Dim senddat As New XModem
        send_data = packetbloecke
        senddat.Filename = nameon_board
        senddat.send_file()
        ' Polls the sender's done flag every 50 ms on the calling thread. erg is then returned as
        ' the upload result.
        While senddat.done = False
            Threading.Thread.Sleep(50)
        End While
        Return senddat.erg
    End Function

End Class
