' Runs a file transfer with a controller over a serial port at 115200 baud, 8N1, sending or
' receiving on a BackgroundWorker. send_file or receive_file configures and opens the port, arms
' the watchdog timer and starts a worker, then returns at once. The worker and the caller share
' Empfangspuffer, cancel and the public fields Status, progress, erg and done, which callers poll.
' Sending announces the file, waits for 'C', sends each block with up to five tries for an ACK,
' then sends EOT and waits for a confirmation text. Receiving checks the machine state, requests
' the file, answers 'C' and stores raw chunks until EOT. If the watchdog fires first, it sets
' cancel, and every wait loop checks cancel before leaving.
Imports System.IO.Ports
Imports System.Threading
Imports System.ComponentModel

Public Class XModem
    Public mySerialPort As New MonoSerialPort(serportname)
    Private WithEvents bgw_send As New BackgroundWorker
    Private WithEvents bgw_receive As New BackgroundWorker

    ''' <summary>
    ''' Text gathered from ReadExisting. Each wait loop appends to it until its marker appears and
    ''' then clears it, so leftovers from one phase cannot satisfy the next phase's check.
    ''' </summary>
    Dim Empfangspuffer As String
    Dim packetbloecke As New List(Of senddata_)
    Public Filename As String
    Private WithEvents watchdog As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Only watchdog_Tick sets this, and nothing in the class sets it back to False. Once it is
    ''' set, any later transfer on this instance leaves at its first check.
    ''' </summary>
    Dim cancel As Boolean = False
    ''' <summary>
    ''' True only after the controller confirms success. The watchdog and the failure paths leave it
    ''' False or set it to False.
    ''' </summary>
    Public erg As Boolean = False
    Public progress As Integer
    Public Status As String
    Public done As Boolean = False


    ''' <summary>
    ''' Chunks are stored exactly as read, in arrival order. Full reads and short reads are both
    ''' added, and nothing here joins them back into a file.
    ''' </summary>
    Public empfangene_Daten As New List(Of Byte())

    Private Sub bgw_send_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw_send.DoWork

        Dim anzahl_bloecke As Integer
        Dim aktueller_block As Integer
        erg = False
        ' Tab aussenden
        mySerialPort.Write(vbTab)
        Thread.Sleep(100)

        Status = "Datenempfang anfordern"
        ' möchte daten senden
        mySerialPort.Write("$Xmodem/Receive=" & Filename & vbCr)
        Thread.Sleep(100)
        ' This loop has no sleep between reads. It keeps polling until the controller echoes the
        ' command with the filename, or until cancel is set.
        Do
            If cancel Then
                Exit Sub
            End If
            Empfangspuffer += mySerialPort.ReadExisting()
        Loop Until Empfangspuffer.Contains("$Xmodem/Receive=" & Filename)

        ' eventuelle übereste löschen
        Empfangspuffer = ""

        Thread.Sleep(100)

        Status = "Warten auf Empfangbereitschaft"
        Dim empfang() As Byte
        'warten bis der Controller empfangsbereitschaft anmeldet
        Do
            If cancel Then
                Exit Sub
            End If
            Empfangspuffer += mySerialPort.ReadExisting                    ' leeren des puffers
            ' Unicode here is UTF-16LE, so each ASCII character becomes two bytes: its code, then
            ' 0. 'C' therefore shows up as byte 67, wherever it sits in the accumulated text.
            empfang = System.Text.Encoding.Unicode.GetBytes(Empfangspuffer)      ' auslesen des puffers als byte
            For i As Integer = 0 To empfang.Length - 1
                If empfang(i) = 67 Then                                    'wurde ein C empfangen
                    Empfangspuffer = ""                                    ' empfangspuffer löschen
                    GoTo Weiter
                End If
            Next
        Loop
Weiter:
        Dim empfangs_erg As Boolean = False
        anzahl_bloecke = packetbloecke.Count

        ' progress goes up once per block after its tries end, whether or not an ACK was seen.
        ' After five tries with no ACK, the next block is sent.
        For Each i As senddata_ In packetbloecke
            aktueller_block += 1
            empfangs_erg = False
            For j = 0 To 4
                Status = "Sende Datenpaket " & aktueller_block & "/" & anzahl_bloecke
                If cancel Then
                    Exit Sub
                End If
                mySerialPort.Write(i.data_to_send.ToArray, 0, i.data_to_send.Count)
                If cancel Then
                    Exit Sub
                End If
                Thread.Sleep(200)
                Status = "Warten auf Empfangsbestätigung"
                If cancel Then
                    Exit Sub
                End If
                ' If a try finds no ACK, the buffer is not cleared, so the next try scans the old
                ' text plus anything new.
                Empfangspuffer += mySerialPort.ReadExisting                    ' leeren des puffers
                empfang = System.Text.Encoding.Unicode.GetBytes(Empfangspuffer)      ' auslesen des puffers als byte
                For k As Integer = 0 To empfang.Length - 1
                    If empfang(k) = 6 Then                                    'wurde ein ACK empfangen
                        Empfangspuffer = ""                             ' empfangspuffer löschen
                        empfangs_erg = True
                        GoTo Weiter2
                    End If
                Next
Weiter2:
                If empfangs_erg Then
                    Exit For
                End If
            Next
            progress += 1
        Next


        Thread.Sleep(100)

        Status = "Sende Ende der Übertragung(EOT)"

        ' beenden der übertragung
        Empfangspuffer = ""
        ' The array holds two bytes, but only element 0, EOT (4), is written.
        Dim beenden(1) As Byte
        beenden(0) = 4

        mySerialPort.Write(beenden, 0, 1)

        Thread.Sleep(100)

        'warten bis der Controller das Ende bestätigt
        Do
            Status = "Warten auf Empfangsbestätigung"
            If cancel Then
                Exit Sub
            End If
            Empfangspuffer += mySerialPort.ReadExisting                    ' leeren des puffers
            empfang = System.Text.Encoding.Unicode.GetBytes(Empfangspuffer)      ' auslesen des puffers als byte
            For i As Integer = 0 To empfang.Length - 1
                If empfang(i) = 6 Then                                    'wurde ein ACK empfangen
                    Empfangspuffer = ""                                    ' empfangspuffer löschen
                    GoTo Weiter3
                End If
            Next
        Loop
Weiter3:

        'warten bis alles verarbeitet wurde
        Thread.Sleep(100)
        Do

            Status = "Warten auf das Ergebnis der Übertragung"
            If cancel Then
                Exit Sub
            End If
            Empfangspuffer += mySerialPort.ReadExisting
        Loop Until Empfangspuffer.Contains("[MSG:INFO: Received") And Empfangspuffer.Contains(Filename) And Empfangspuffer.Contains("ok")
        Status = "Datei erfolgreich Übertragen"
        Empfangspuffer = ""
        If mySerialPort.IsOpen Then
            mySerialPort.Close()
        End If
        erg = True
        Thread.Sleep(150)
        done = True
        ' aufräumen
        If mySerialPort.IsOpen Then
            mySerialPort.Close()
        End If
        ' Stopping the timer here keeps a successful transfer from later firing the error dialog.
        watchdog.Stop()
        watchdog.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns before the transfer ends. Callers follow done, erg, progress and Status while
    ''' bgw_send runs.
    ''' </summary>
    Public Function send_file() As Boolean
        mySerialPort.BaudRate = 115200
        mySerialPort.Parity = Parity.None
        mySerialPort.StopBits = StopBits.One
        mySerialPort.DataBits = 8
        mySerialPort.Handshake = Handshake.None
        mySerialPort.RtsEnable = False
        ' If Open throws, the exception reaches the caller. If the port merely reports closed, a
        ' message box appears and setup still goes on.
        mySerialPort.Open()
        If mySerialPort.IsOpen = False Then
            MsgBox("Fehler beim öffnen des Ports")
        End If


        Empfangspuffer = ""
        watchdog.Enabled = True
        packetbloecke = send_data

        ' The time runs from the start of the transfer: 20 seconds plus one second for each block,
        ' enough for its five tries of 200 ms.
        watchdog.Interval = 20000 + packetbloecke.Count * 1000 ' 20 sekunden + 1 je Block
        ' Worked example: 30 blocks give 20000 + 30 × 1000 = 50000 ms. The tick handler stops the
        ' timer, so it fires at most once per start.
        watchdog.Start()

        ' The function has no Return, so its value is the default False. The outcome is read from
        ' erg once done is True.
        bgw_send.RunWorkerAsync()

    End Function

    Public Function receive_file()
        mySerialPort.BaudRate = 115200
        mySerialPort.Parity = Parity.None
        mySerialPort.StopBits = StopBits.One
        mySerialPort.DataBits = 8
        mySerialPort.Handshake = Handshake.None
        mySerialPort.RtsEnable = False
        mySerialPort.Open()
        If mySerialPort.IsOpen = False Then
            MsgBox("Fehler beim öffnen des Ports")
        End If


        Empfangspuffer = ""
        watchdog.Enabled = True
        packetbloecke = send_data

        ' A fixed 20 s covers the whole receive, whatever the file size. That includes any time
        ' the alarm dialog in bgw_receive_DoWork stays open, since the timer keeps running.
        watchdog.Interval = 20000 ' 20 sekunden
        watchdog.Start()
        bgw_receive.RunWorkerAsync()
    End Function

    ''' <summary>
    ''' This runs after DoWork leaves by any path, including an Exit Sub on cancel, and closes the
    ''' port if it is still open.
    ''' </summary>
    Private Sub bgw_send_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgw_send.RunWorkerCompleted

        If mySerialPort.IsOpen = True Then
            mySerialPort.Close()
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped before the modal MsgBox. Otherwise the message loop running under the
    ''' dialog could raise more ticks and stack up dialogs. done becomes True only after the user
    ''' closes the box.
    ''' </summary>
    Private Sub watchdog_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles watchdog.Tick
        watchdog.Stop()
        watchdog.Enabled = False
        ' A worker inside Thread.Sleep finishes that sleep before it reaches its next cancel
        ' check.
        cancel = True
        erg = False
        MsgBox("Fehler bei der Übertragung")
        ' aufräumen
        If mySerialPort.IsOpen Then
            mySerialPort.Close()
        End If
        done = True
    End Sub

    Private Sub bgw_receive_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw_receive.DoWork
        Dim anzahl_pakete As Integer
        'sendung starten
        mySerialPort.Write(vbTab)
        Thread.Sleep(100)

        'Check if FluidNC is in idle state
        Status = "Idle Zustand abfragen"
        mySerialPort.Write("$T" & vbCr)
        Thread.Sleep(100)
        ' The reply to $T is judged only by substrings plus "ok". A reply that matches neither
        ' state keeps the loop reading with no pause. The idle branch leaves with Exit Do. A
        ' successful unlock ends the loop through the Status test, without querying the state
        ' again.
        Do
            If cancel Then
                Exit Sub

            End If
            Empfangspuffer += mySerialPort.ReadExisting
            'Es ist im Leerlauf
            If Empfangspuffer.Contains("State 0") And Empfangspuffer.Contains("ok") Then
                Empfangspuffer = ""
                Exit Do
                'In this state, the Controll is NOT ready to receive, needs to be cleared by unlocking
            ElseIf Empfangspuffer.Contains("State 1") And Empfangspuffer.Contains("ok") Then
                'unlock the controll
                Empfangspuffer = ""
                ' The dialog blocks the worker thread while the watchdog keeps counting.
                Dim result As DialogResult = MessageBox.Show("Die Maschine befindet sich im zustand ""Alarm"" , soll ein Unlock versucht werden?", "Falscher Maschinen Status", MessageBoxButtons.YesNo)
                Select Case result
                    Case DialogResult.No
                        ' Jumps straight to cleanup; erg stays False.
                        done = True
                        GoTo abbruch
                    Case DialogResult.Yes
                        Status = "Alarm Disable wird angefordert"
                        mySerialPort.Write("$X" & vbCr)
                        Thread.Sleep(100)
                        Do
                            If cancel Then
                                Exit Sub
                            End If
                            Empfangspuffer += mySerialPort.ReadExisting
                            ' Prüfen ob der Alarm zurückgesetzt wurde
                            If Empfangspuffer.Contains("[") And Empfangspuffer.Contains("]") And Empfangspuffer.Contains("Unlocked]") Then
                                Status = "Alarm zurückgesetzt"
                                Empfangspuffer = ""
                                Exit Do
                            ElseIf Empfangspuffer.Contains("X") And Empfangspuffer.Contains("error") Then
                                Status = "Rücksetzen des Alarms nicht möglich"
                                Empfangspuffer = ""
                                MsgBox("Rücksetzen des Alarms nicht möglich")
                                erg = False
                                done = True
                                GoTo abbruch 'aussteigen
                            End If
                            Thread.Sleep(100)
                        Loop
                End Select
            End If
        Loop While Status <> "Alarm zurückgesetzt"
        Thread.Sleep(100)

        Status = "Datenempfang anfordern"
        ' möchte daten empfangen
        mySerialPort.Write("$Xmodem/Send=" & Filename & vbCr)
        Thread.Sleep(100)
        Do
            If cancel Then
                Exit Sub
            End If
            Empfangspuffer += mySerialPort.ReadExisting()
            If Empfangspuffer.Contains("$Xmodem/Send=" & Filename) Then
                Empfangspuffer = ""
                Exit Do

            End If

            Thread.Sleep(10)
        Loop

        Thread.Sleep(100)
        Status = "Empfangsbereitschaft mitteilen"
        ' Sendebereitschaft dem FluidNC mittelen
        mySerialPort.Write("C")
        Thread.Sleep(100)
        Dim ack(1) As Byte
        ack(0) = 6 ' positive rückmeldung

        Dim anzahl As Integer
        Do
            If cancel Then
                Exit Sub
            End If
            anzahl = mySerialPort.BytesToRead
            ' Once at least 2058 bytes are waiting, everything waiting is read as one chunk,
            ' stored and ACKed. With 5 to 2057 bytes waiting, nothing is read, and the loop polls
            ' again after 50 ms.
            If anzahl >= 2058 Then
                Dim empfang1(anzahl - 1) As Byte
                mySerialPort.Read(empfang1, 0, anzahl)
                empfangene_Daten.Add(empfang1)
                Thread.Sleep(10)
                mySerialPort.Write(ack, 0, 1) ' senden, bereit
                anzahl_pakete += 1
                Status = "Datenpaket empfangen, gesamt: " & anzahl_pakete
                progress += 1
            ElseIf anzahl <= 4 Then
                ' With nothing waiting, anzahl - 1 is -1, so this is an empty array, and an empty
                ' entry is added on each idle poll. If any byte is EOT (4), the loop ends without
                ' storing that read.
                Dim empfang1(anzahl - 1) As Byte

                mySerialPort.Read(empfang1, 0, anzahl)
                For Each zeichen As Byte In empfang1
                    If zeichen = 4 Then
                        Exit Do
                    End If
                Next
                ' Kept, as they can be the start of the next block.
                empfangene_Daten.Add(empfang1)
            End If

            Thread.Sleep(50)
        Loop
        ' empfangsbereit senden
        Status = "Ende der Übermittlung"
        Thread.Sleep(50)
        ' This single ACK acknowledges the EOT. The controller then reports "Sent" or "failed".
        mySerialPort.Write(ack, 0, 1)
        Thread.Sleep(50)
        Status = "Warten auf Rückmeldung vom Controller"
        Do
            If cancel Then
                Exit Sub
            End If
            Empfangspuffer += mySerialPort.ReadExisting
            If Empfangspuffer.Contains("MSG") And Empfangspuffer.Contains("Sent") And Empfangspuffer.Contains("ok") Then
                Empfangspuffer = ""
                Status = "Daten werden verarbeitet"
                erg = True
                Exit Do
            ElseIf Empfangspuffer.Contains("MSG") And Empfangspuffer.Contains("failed") And Empfangspuffer.Contains("ok") Then
                Status = "Download fehlgeschlagen"
                Empfangspuffer = ""
                erg = False
                Exit Do
            End If
            Thread.Sleep(30)
        Loop
        Thread.Sleep(100)
        ' If cancel made the worker leave early, it skips this line and the cleanup below. In that
        ' case the watchdog has already set done and closed the port.
        done = True
' Shared cleanup for a normal finish, a declined unlock and a failed unlock.
abbruch:

        If mySerialPort.IsOpen Then
            mySerialPort.Close()
        End If
        watchdog.Stop()
        watchdog.Enabled = False
    End Sub

    Private Sub bgw_receive_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgw_receive.RunWorkerCompleted
        If mySerialPort.IsOpen = True Then
            mySerialPort.Close()
        End If
    End Sub

End Class
