' Sends text commands to a board over a serial port and reads the replies, and receives files from
' it through XModem, checking each 1K block before the data is saved to disk or returned as a
' string. Each command method follows the same order: init, sopen, arm the watchdog, write a tab,
' send a "$" command ending in CR, poll ReadExisting into Empfangspuffer until the expected
' markers appear, then sclose and disarm the watchdog. The watchdog, the cancel flag and
' Empfangspuffer are shared by all command methods, so only one command can run at a time. The
' receive methods fill alldata and hand it to the check functions, which rebuild the payload from
' verified blocks.
Imports System.IO


Public Class Fluidcom

    ''' <summary>
    ''' The port name is read from Global_Var once, when the instance is created, so later changes
    ''' to serportname do not reach an existing instance.
    ''' </summary>
    Public mySerialPort As New MonoSerialPort(Global_Var.serportname)
    ''' <summary>
    ''' Tick is raised through the message loop, which is why every polling loop calls
    ''' Application.DoEvents; without it a stuck command could never time out.
    ''' </summary>
    Private WithEvents watchdog As New Timer
    ''' <summary>
    ''' Set by the watchdog and read by every polling loop, which returns False on its next pass
    ''' once it is True.
    ''' </summary>
    Private cancel As Boolean = False
    Private status As String
    ''' <summary>
    ''' Cleared before each command so that markers left from an earlier reply cannot end the new
    ''' loop early.
    ''' </summary>
    Private Empfangspuffer As String
    ''' <summary>
    ''' Holds only the 1024-byte payloads whose block number and CRC matched, in order; the check
    ''' functions clear it first.
    ''' </summary>
    Private checked_and_union_data As New List(Of Byte())
    ''' <summary>
    ''' Raw chunks from the XModem receive, with headers and CRC bytes still inside; the check
    ''' functions flatten it before parsing.
    ''' </summary>
    Private alldata As New List(Of Byte())
    Private File_list_controller As New List(Of String)
    ''' <summary>
    ''' Carries the raw list reply from get_file_list to fill_file_list.
    ''' </summary>
    Private File_list_string As String
    ''' <summary>
    ''' This fires when a command gets no complete reply within the interval. It closes the port and
    ''' sets cancel, so the waiting loop exits with False on its next DoEvents pass.
    ''' </summary>
    Private Sub watchdog_Tick(sender As Object, e As EventArgs) Handles watchdog.Tick
        cancel = True
        watchdog.Stop()
        watchdog.Enabled = False
        sclose()
        MsgBox("Zeitüberschreitung bei der Befehlsausführung")
    End Sub

    ''' <summary>
    ''' Arming resets cancel, so a timeout left from an earlier command does not abort the new one
    ''' at once; the default interval is 2000 ms.
    ''' </summary>
    Private Sub Watchdog_ena(start As Boolean, Optional time_ As Integer = 2000)
        If start = True Then
            cancel = False
            watchdog.Interval = time_
            watchdog.Enabled = True
            watchdog.Start()
        Else
            watchdog.Stop()
            watchdog.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets 115200 baud, 8 data bits, no parity, one stop bit and no handshake; each command calls
    ''' it before sopen so the settings are in place when the port opens.
    ''' </summary>
    Private Sub init()
        mySerialPort.BaudRate = 115200
        mySerialPort.Parity = Ports.Parity.None
        mySerialPort.StopBits = IO.Ports.StopBits.One
        mySerialPort.DataBits = 8
        mySerialPort.Handshake = Ports.Handshake.None
        mySerialPort.RtsEnable = False
    End Sub

    ''' <summary>
    ''' On failure it shows the exception text and returns False; callers then return False before
    ''' arming the watchdog.
    ''' </summary>
    Private Function sopen() As Boolean
        Try
            mySerialPort.Open()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Private Function sclose() As Boolean
        Try
            mySerialPort.Close()
            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Writes one form-feed character and closes the port at once, with no reply awaited and no
    ''' watchdog.
    ''' </summary>
    Public Function disable_echo() As Boolean
        init()
        If Not sopen() Then
            Return False
        Else
            ' Board in Statusrückmeldung versetzen
            mySerialPort.Write(vbFormFeed)
            sclose()
            Return True
        End If


    End Function

    ''' <summary>
    ''' Sends two commands in one session: first the filename query, whose value goes to confname,
    ''' then "$cd", whose whole reply is split into lines and returned in data.
    ''' </summary>
    Public Function get_aktiv_konfig(ByRef data As String(), ByRef confname As String) As Boolean
        init()
        If Not sopen() Then
            Return False
        Else
            Watchdog_ena(True)
            ' Board in Statusrückmeldung versetzen
            mySerialPort.Write(vbTab)
            Threading.Thread.Sleep(100)

            Empfangspuffer = ""
            status = "Name der Hauptkonfiguration anfordern"
            mySerialPort.Write("$config/filename" + vbCr)
            Threading.Thread.Sleep(100)
            Do
                Application.DoEvents()
                If cancel = True Then Return False
                Empfangspuffer += mySerialPort.ReadExisting
            Loop Until Empfangspuffer.Contains("$config/filename") And Empfangspuffer.Contains("ok") And Empfangspuffer.ToLower.Contains("yaml")
            ' The value is taken from after the first "=" in the buffer up to the next CR. For a
            ' buffer of "...=main.yaml" + CR + LF + "ok", name_parts(0) is "main.yaml".
            Dim name_parts As String() = Split(Split(Empfangspuffer, "=")(1), vbCr)
            confname = name_parts(0)
            Empfangspuffer = ""

            ' das Verzeichnis abrufen
            Threading.Thread.Sleep(100)
            mySerialPort.Write("$cd" + vbCr)
            Threading.Thread.Sleep(100)
            Do
                Application.DoEvents()
                If cancel = True Then Return False
                Empfangspuffer += mySerialPort.ReadExisting
            Loop Until (Empfangspuffer.StartsWith("$cd") And Empfangspuffer.EndsWith("ok" + vbCrLf))
            ' Because the buffer ends with CRLF, the last element of data is an empty string, and
            ' the echo and "ok" lines are included too.
            data = Split(Empfangspuffer, vbCrLf)

            Empfangspuffer = ""
            sclose()
            Watchdog_ena(False)
            Return True
        End If
    End Function

    Public Function delete_file(ByRef name As String) As Boolean
        init()
        If Not sopen() Then
            Return False
        Else
            Watchdog_ena(True)
            ' Board in Statusrückmeldung versetzen
            mySerialPort.Write(vbTab)
            Threading.Thread.Sleep(100)

            Empfangspuffer = ""
            status = "Datei löschen"
            mySerialPort.Write("$Localfs/Delete=" + name + vbCr)
            Threading.Thread.Sleep(100)
            Do
                Application.DoEvents()
                If cancel = True Then Return False
                Empfangspuffer += mySerialPort.ReadExisting
            Loop Until Empfangspuffer.Contains("$Localfs/Delete=" + name) And Empfangspuffer.Contains("ok")

            Empfangspuffer = ""
            sclose()
            Watchdog_ena(False)
            Return True
        End If


    End Function
    ''' <summary>
    ''' Unlike the other commands, this drains pending output before sending and uses a 3000 ms
    ''' watchdog.
    ''' </summary>
    Public Function get_aktiv_konf_name(ByRef name As String) As Boolean

        init()
        If Not sopen() Then
            Return False
        Else
            ' Reads every 300 ms and stops at the first empty read from the sixth onward, so
            ' draining takes at least 1.8 s (i = 0 to 5) and at most 6.3 s (21 reads).
            For i = 0 To 20
                Threading.Thread.Sleep(300)
                Empfangspuffer = mySerialPort.ReadExisting
                If i >= 5 And Empfangspuffer = "" Then
                    Exit For
                End If
            Next

            Watchdog_ena(True, 3000)

            ' Board in Statusrückmeldung versetzen
            mySerialPort.Write(vbTab)
            Threading.Thread.Sleep(200)

            Empfangspuffer = ""
            status = "Name der Hauptkonfiguration anfordern"
            mySerialPort.Write("$config/filename" + vbCr)
            Threading.Thread.Sleep(100)
            Do
                If cancel = True Then Return False
                Application.DoEvents()
                Try
                    ' Read errors are ignored here, and the loop keeps polling until the markers
                    ' arrive or cancel is set.
                    Empfangspuffer += mySerialPort.ReadExisting
                Catch ex As Exception

                End Try

            Loop Until Empfangspuffer.Contains("$config/filename") And Empfangspuffer.Contains("ok") And Empfangspuffer.ToLower.Contains("yaml")
            ' Parsed the same way as in get_aktiv_konfig: text after the first "=" up to the next
            ' CR.
            Dim name_parts As String() = Split(Split(Empfangspuffer, "=")(1), vbCr)
            name = name_parts(0)


            sclose()
            Watchdog_ena(False)
            Return True
        End If

    End Function
    Public Function set_aktiv_konf_name(ByRef name As String) As Boolean
        init()
        If Not sopen() Then
            Return False
        Else
            Watchdog_ena(True)
            ' Board in Statusrückmeldung versetzen
            mySerialPort.Write(vbTab)
            Threading.Thread.Sleep(100)

            Empfangspuffer = ""
            status = "Konfig setzen"
            mySerialPort.Write("$config/filename=" + name + vbCr)
            Threading.Thread.Sleep(100)
            Do
                Application.DoEvents()
                If cancel = True Then Return False
                Empfangspuffer += mySerialPort.ReadExisting
            Loop Until Empfangspuffer.Contains("$config/filename=" + name) And Empfangspuffer.Contains("ok") And Empfangspuffer.ToLower.Contains("yaml")

            Empfangspuffer = ""
            sclose()
            Watchdog_ena(False)
            Return True
        End If

    End Function
    Public Function neustart() As Boolean
        init()
        If Not sopen() Then
            Return False
        Else
            Watchdog_ena(True)
            ' Board in Statusrückmeldung versetzen
            mySerialPort.Write(vbTab)
            Threading.Thread.Sleep(100)

            Empfangspuffer = ""
            status = "neustart"
            ' Success means only that the echo and "ok" arrived; nothing else is checked.
            mySerialPort.Write("$bye" + vbCr)
            Threading.Thread.Sleep(100)
            Do
                Application.DoEvents()
                If cancel = True Then Return False
                Empfangspuffer += mySerialPort.ReadExisting
            Loop Until Empfangspuffer.Contains("$bye") And Empfangspuffer.Contains("ok")

            Empfangspuffer = ""
            sclose()
            Watchdog_ena(False)
            Return True
        End If


    End Function
    Public Function get_file_list(ByRef Liste As List(Of String)) As Boolean
        init()
        If Not sopen() Then
            Return False
        Else
            Watchdog_ena(True)
            ' Board in Statusrückmeldung versetzen
            mySerialPort.Write(vbTab)
            Threading.Thread.Sleep(100)

            Empfangspuffer = ""
            status = "Dateiliste Abrufen"
            mySerialPort.Write("$LocalFS/List" + vbCr)
            Threading.Thread.Sleep(100)
            Do
                Application.DoEvents()
                If cancel = True Then Return False
                Empfangspuffer += mySerialPort.ReadExisting
            Loop Until Empfangspuffer.Contains("$LocalFS/List") And Empfangspuffer.EndsWith("ok" + vbCrLf)
            File_list_controller.Clear()
            File_list_string = Empfangspuffer
            fill_file_list()
            ' The caller receives the field's list itself, not a copy, so a later get_file_list
            ' call clears and refills the list the caller holds.
            Liste = File_list_controller
            Empfangspuffer = ""
            sclose()
            Watchdog_ena(False)
            Return True
        End If


    End Function
    Private Sub fill_file_list()
        Dim lines As String()

        ' Splitting on CR alone leaves the LF at the start of each later line. Only lines with
        ' "[FILE: " are kept, so the echo and "ok" lines drop out.
        lines = Split(File_list_string, vbCr)
        For Each item In lines
            If item.Contains("[FILE: ") Then
                Dim n As String = item
                n = Replace(n, "[FILE: ", "")
                n = Replace(n, "]", "")
                n = Replace(n, vbCr, "")
                n = Replace(n, "$LocalFS/List" + vbLf, "")
                ' Each "|" becomes eleven spaces. For example, "[FILE: a.yaml|x]" gives "a.yaml"
                ' followed by eleven spaces and "x".
                n = Replace(n, "|", "           ")
                File_list_controller.Add(n)
            End If
        Next
    End Sub
    ''' <summary>
    ''' There is no watchdog here: the method blocks until xm.done becomes True, then waits 50 ms
    ''' before reading erg and the received chunks.
    ''' </summary>
    Public Function makebck(nameonboard As String, filesize As Integer) As Boolean

        alldata.Clear()
        Dim xm As New XModem
        xm.Filename = nameonboard
        xm.receive_file()
        Do Until xm.done = True
            System.Threading.Thread.Sleep(0)
        Loop
        System.Threading.Thread.Sleep(50)
        If xm.erg = True Then
            alldata = xm.empfangene_Daten

            If Not Directory.Exists(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Garsatra") Then
                Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Garsatra")
            End If

            ' The file name joins the unpadded year, month, day, hour, minute and second, then a
            ' dash, then nameonboard, inside the Garsatra folder under My Documents.
            Dim download_file As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Garsatra\" & Now.Year & Now.Month & Now.Day & "-" & Now.Hour & Now.Minute & Now.Second & nameonboard
            If check_received_data_to_file(download_file, filesize) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same receive sequence as makebck, except that it polls every 5 ms and decodes the checked
    ''' bytes into data_from_board instead of saving a file.
    ''' </summary>
    Public Function download_to_ram(nameonboard As String, filesize As Integer, ByRef data_from_board As String) As Boolean
        alldata.Clear()
        Dim xm As New XModem
        xm.Filename = nameonboard
        xm.receive_file()
        Do Until xm.done = True
            System.Threading.Thread.Sleep(5)
        Loop
        System.Threading.Thread.Sleep(50)
        If xm.erg = True Then
            alldata = xm.empfangene_Daten
            If check_received_data_to_string(data_from_board, filesize) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' This joins the raw stream and walks the 1K blocks in sequence order, checking the CRC of
    ''' each. It joins the payloads, removes the bytes of value 26 at the end, and requires
    ''' exactly bytecnt bytes. Then it writes filenamesv and checks the written length.
    ''' </summary>
    Private Function check_received_data_to_file(filenamesv As String, bytecnt As Integer) As Boolean
        checked_and_union_data.Clear()
        Dim ready As Boolean = False
        Dim combined_data As New List(Of Byte)
        Dim crc16 As New CRC16CCITT(CRC16CCITT.InitialCRCValue.Zeroes)

        For Each element In alldata
            For i As Integer = 0 To element.Length - 1
                combined_data.Add(element(i))
            Next
        Next
        ' Blocks must arrive in sequence, starting at number 1. A block that fails its CRC is
        ' skipped without advancing cntnext, so a later copy with the same number can still match.
        Dim cntnext As Integer = 1
        ' A match at index i means bytes i-3 to i-1 are the header (2, n mod 256, 255 - n mod
        ' 256), i to i+1023 are the payload and i+1024 and i+1025 are the CRC. For a stream
        ' starting with block 1, the payload begins at 3, the CRC sits at 1027 and 1028, and the
        ' next header starts at 1029.
        For i As Integer = 3 To combined_data.Count - 1
            If combined_data(i - 3) = 2 And combined_data(i - 2) = cntnext Mod 256 And combined_data(i - 1) = 255 - cntnext Mod 256 Then
                If i >= 3 Then

                    Dim block_data(1023) As Byte
                    Dim check_c As String
                    For c As Integer = 0 To 1023
                        block_data(c) = combined_data(i + c)
                    Next

                    check_c = (Format(crc16.ComputeCheckSum(block_data), "X2"))
                    ' "X2" gives at least two digits. Padding to four lets Left and Right take the
                    ' high and low byte. For example, 0x3A7 becomes "03A7", so crc_upper = 0x03 and
                    ' crc_lower = 0xA7.
                    If check_c.Length = 3 Then check_c = "0" + check_c
                    If check_c.Length = 2 Then check_c = "00" + check_c
                    Dim crc_upper, crc_lower As Byte
                    crc_upper = Convert.ToInt16(Left(check_c, 2), 16)
                    crc_lower = Convert.ToInt16(Right(check_c, 2), 16)

                    If combined_data(i + 1024) = crc_upper And combined_data(i + 1025) = crc_lower Then
                        checked_and_union_data.Add(block_data)
                        cntnext = cntnext + 1
                        ' With the loop's own step this resumes the scan at i+1001, still inside
                        ' this block's payload, so scanning reaches the next header at i+1026
                        ' within 25 steps.
                        i = i + 1000
                        ' Parsing succeeds only when a verified block ends in byte 26; if no such
                        ' block is found, ready stays False and the function returns False.
                        If block_data(1023) = 26 Then
                            ready = True
                            Exit For
                        End If
                    End If
                End If
            End If
            If ready = True Then Exit For
        Next

        If ready = True Then
            'alle Daten aneinanderreihung und Überschüssige Daten löschen EOF ist 26
            Dim fulsizedata As New List(Of Byte)
            For Each element In checked_and_union_data
                For Each byte_ As Byte In element
                    fulsizedata.Add(byte_)
                Next
            Next
            ' Only the trailing run of 26 bytes is removed. For two blocks whose last 700 bytes
            ' are 26, this leaves 2048 - 700 = 1348 bytes, which must equal bytecnt.
            For i As Integer = fulsizedata.Count - 1 To 0 Step -1
                If fulsizedata(i) = 26 Then
                    fulsizedata.RemoveAt(i)
                Else
                    Exit For
                End If
            Next
            Dim nocrc_data As Byte() = fulsizedata.ToArray
            If nocrc_data.Count = bytecnt Then
                status = "Daten wurden erfolgreich geprüft"
            Else
                Return False
            End If

            File.WriteAllBytes(filenamesv, nocrc_data)



            ' Reading the file back compares only its length with the verified data, not its
            ' content.
            If File.Exists(filenamesv) Then
                If File.ReadAllBytes(filenamesv).Count = nocrc_data.Count Then
                    status = filenamesv + " erfolgreich gespeichert"

                Else
                    status = "Fehler beim speichern"
                    Return False
                End If
            Else
                Return False
            End If

        Else
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' This runs the same block parsing as check_received_data_to_file. It decodes the result as
    ''' UTF-8 into readdata instead of writing a file.
    ''' </summary>
    Private Function check_received_data_to_string(ByRef readdata As String, bytecnt As Integer) As Boolean
        checked_and_union_data.Clear()
        Dim ready As Boolean = False
        Dim combined_data As New List(Of Byte)
        Dim crc16 As New CRC16CCITT(CRC16CCITT.InitialCRCValue.Zeroes)

        For Each element In alldata
            For i As Integer = 0 To element.Length - 1
                combined_data.Add(element(i))
            Next
        Next
        Dim cntnext As Integer = 1
        For i As Integer = 3 To combined_data.Count - 1
            ' Header matching, block order and the CRC layout are the same as in
            ' check_received_data_to_file.
            If combined_data(i - 3) = 2 And combined_data(i - 2) = cntnext Mod 256 And combined_data(i - 1) = 255 - cntnext Mod 256 Then
                If i >= 3 Then

                    Dim block_data(1023) As Byte
                    Dim check_c As String
                    For c As Integer = 0 To 1023
                        block_data(c) = combined_data(i + c)
                    Next

                    check_c = (Format(crc16.ComputeCheckSum(block_data), "X2"))
                    If check_c.Length = 3 Then check_c = "0" + check_c
                    If check_c.Length = 2 Then check_c = "00" + check_c
                    Dim crc_upper, crc_lower As Byte
                    crc_upper = Convert.ToInt16(Left(check_c, 2), 16)
                    crc_lower = Convert.ToInt16(Right(check_c, 2), 16)

                    If combined_data(i + 1024) = crc_upper And combined_data(i + 1025) = crc_lower Then
                        checked_and_union_data.Add(block_data)
                        cntnext = cntnext + 1
                        i = i + 1000
                        If block_data(1023) = 26 Then
                            ready = True
                            Exit For
                        End If
                    End If
                End If
            End If
            If ready = True Then Exit For
        Next

        If ready = True Then
            'alle Daten aneinanderreihung und Überschüssige Daten löschen EOF ist 26
            Dim fulsizedata As New List(Of Byte)
            For Each element In checked_and_union_data
                For Each byte_ As Byte In element
                    fulsizedata.Add(byte_)
                Next
            Next
            For i As Integer = fulsizedata.Count - 1 To 0 Step -1
                If fulsizedata(i) = 26 Then
                    fulsizedata.RemoveAt(i)
                Else
                    Exit For
                End If
            Next
            Dim nocrc_data As Byte() = fulsizedata.ToArray
            If nocrc_data.Count = bytecnt Then
                status = "Daten wurden erfolgreich geprüft"
                ' readdata is only assigned when the length matches, so on any False return the
                ' caller's string is left as it was.
                readdata = Text.Encoding.UTF8.GetString(nocrc_data)
                Return True
            Else
                Return False
            End If


        Else
            Return False
        End If
    End Function


End Class
