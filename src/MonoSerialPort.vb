Imports System.IO.Ports
''' <summary>
''' SerialPort as the program expects it from .NET, where Mono's differs: ReadExisting returns ""
''' when nothing waits instead of waiting for data, and DataReceived is raised (Mono never raises
''' it) by a timer on the thread that made the port, while data waits. e is Nothing; the
''' handlers read from sender.
''' </summary>
Public Class MonoSerialPort
    Inherits SerialPort

    Public Shadows Event DataReceived As SerialDataReceivedEventHandler
    Private WithEvents abfrage As New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}

    Public Sub New(portName As String)
        MyBase.New(portName)
    End Sub

    Public Shadows Function ReadExisting() As String
        If BytesToRead = 0 Then Return ""
        Return MyBase.ReadExisting()
    End Function

    Private Sub abfrage_Tick(sender As Object, e As EventArgs) Handles abfrage.Tick
        If IsOpen AndAlso BytesToRead > 0 AndAlso DataReceivedEvent IsNot Nothing Then
            ' Stopped while a handler runs, so a message box in it does not raise the event again.
            abfrage.Stop()
            RaiseEvent DataReceived(Me, Nothing)
            abfrage.Start()
        End If
    End Sub
End Class
