' Stand-in for System.IO.Ports.SerialPort together with the PRO-2052 radio on its far end.
' PRO2052 compiles it in place of the real port only when built with -p:RadioStandIn=true.
' The radio is a device that these machines lack, and Mono's SerialPort can reach no stand-in:
' it never raises DataReceived and cannot open a pseudo-terminal. So the link and the radio are
' one plain class here, with only the members Form1 calls. The radio keeps 1000 channel memories
' in banks A to T of 50 channels, answers each command that ends with a carriage return, and
' while scanning reports traffic on the programmed channels of the selected banks. As with a
' real port, a port name can be open only once at a time and cannot change while open.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class SerialPort
    Inherits Component

    Public Event DataReceived As SerialDataReceivedEventHandler
    Public Event ErrorReceived As SerialErrorReceivedEventHandler
    Public Event PinChanged As SerialPinChangedEventHandler

    Public Property PortName As String
        Get
            Return name
        End Get
        Set(ByVal value As String)
            If portOpen Then Throw New InvalidOperationException("The port is already open.")
            name = value
        End Set
    End Property
    Public Property BaudRate As Integer = 9600

    ' Traffic starts only once the program has sent no command for QuietTime, lasts HoldTime and
    ' is followed by GapTime of silence. MA and IC, which the program sends to ask about the
    ' traffic, don't count as commands here.
    Private Const QuietTime As Integer = 2500
    Private Const HoldTime As Integer = 1500
    Private Const GapTime As Integer = 1500

    Private Shared ReadOnly inUse As New List(Of String)
    Private name As String
    Private ReadOnly gate As New Object
    Private portOpen As Boolean
    Private received As String = ""
    Private pending As String = ""
    Private ReadOnly answers As New Queue(Of String)
    Private ReadOnly memories(999) As String
    Private banks As String = "A"
    Private current As Integer
    Private scanning As Boolean
    Private trunking As Boolean
    Private inTraffic As Boolean
    ' Times in milliseconds on a clock that system clock changes don't move.
    Private ReadOnly clock As Stopwatch = Stopwatch.StartNew()
    Private lastCommand As Long
    Private nextTraffic As Long
    Private worker As Thread

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
        For i As Integer = 0 To 999
            memories(i) = "00000000"
        Next
    End Sub

    Public ReadOnly Property IsOpen As Boolean
        Get
            Return portOpen
        End Get
    End Property

    Public ReadOnly Property BytesToRead As Integer
        Get
            SyncLock gate
                Return received.Length
            End SyncLock
        End Get
    End Property

    Public Sub Open()
        If portOpen Then Throw New InvalidOperationException("The port is already open.")
        If String.IsNullOrEmpty(PortName) Then Throw New ArgumentException("The PortName cannot be empty.")
        If inUse.Contains(PortName) Then Throw New UnauthorizedAccessException("Access to the port '" & PortName & "' is denied.")
        inUse.Add(PortName)
        worker = New Thread(AddressOf Run)
        worker.IsBackground = True
        portOpen = True
        worker.Start()
    End Sub

    Public Sub Close()
        If portOpen Then inUse.Remove(PortName)
        portOpen = False
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Close()
        MyBase.Dispose(disposing)
    End Sub

    Public Function ReadExisting() As String
        SyncLock gate
            ReadExisting = received
            received = ""
        End SyncLock
    End Function

    Public Sub DiscardInBuffer()
        SyncLock gate
            received = ""
        End SyncLock
    End Sub

    ' Commands are taken in as they are written, so nothing waits to go out.
    Public Sub DiscardOutBuffer()
    End Sub

    Public Sub Write(ByVal text As String)
        If Not portOpen Then Throw New InvalidOperationException("The port is closed.")
        SyncLock gate
            pending &= text
            While pending.Contains(vbCr)
                Dim command As String = pending.Substring(0, pending.IndexOf(vbCr))
                pending = pending.Substring(command.Length + 1)
                answers.Enqueue(Answer(command) & vbCr)
            End While
        End SyncLock
    End Sub

    Private Function Answer(ByVal command As String) As String
        Dim found As Match
        If command.Trim() <> "MA" AndAlso command <> "IC" Then lastCommand = clock.ElapsedMilliseconds
        Select Case command
            Case "KEY00"
                scanning = True
                Return "OK"
            Case "KEY01"
                scanning = False
                Return "OK"
            Case "KEY13"
                trunking = Not trunking
                Return "OK"
            Case "QUN"
                Return "OK"
            Case "MA", "MA "
                Return ChannelAnswer(current)
            Case "IC"
                If trunking Then Return "IC " & TrafficId()
        End Select
        If Regex.IsMatch(command, "^KEY(\d\d|02 \d)$") Then Return "OK"
        found = Regex.Match(command, "^SB([A-T]+)$")
        If found.Success Then
            banks = found.Groups(1).Value
            Return "OK"
        End If
        found = Regex.Match(command, "^PM(\d{3}) (\d{8})$")
        If found.Success Then
            memories(CInt(found.Groups(1).Value)) = found.Groups(2).Value
            Return "OK"
        End If
        found = Regex.Match(command, "^PM(\d{3})$")
        If found.Success Then Return ChannelAnswer(CInt(found.Groups(1).Value))
        found = Regex.Match(command, "^MA(\d{3})$")
        If found.Success Then
            current = CInt(found.Groups(1).Value)
            scanning = False
            Return ChannelAnswer(current)
        End If
        Return "NG"
    End Function

    ' Channel, frequency, then the trunk, delay and lockout flags; delay and lockout stay off.
    Private Function ChannelAnswer(ByVal number As Integer) As String
        Return "C" & number.ToString("000") & "F" & memories(number) & If(trunking, "TN", "TF") & "DFLF"
    End Function

    ' The ID of the traffic on the current channel while trunking.
    Private Function TrafficId() As String
        Return memories(current).Substring(2)
    End Function

    ' Delivers one answer a moment after its command, each in a DataReceived event of its own,
    ' and makes the traffic of the scan while nothing else is waiting. It stops once the port is
    ' closed, or reopened with a worker of its own.
    Private Sub Run()
        Do
            Thread.Sleep(50)
            If Not portOpen OrElse Thread.CurrentThread IsNot worker Then Exit Do
            Dim arrived As Boolean = False
            SyncLock gate
                If answers.Count > 0 Then
                    received &= answers.Dequeue()
                    arrived = True
                ElseIf inTraffic AndAlso clock.ElapsedMilliseconds >= nextTraffic Then
                    inTraffic = False
                    nextTraffic = clock.ElapsedMilliseconds + GapTime
                    received &= If(trunking, "ID E", "-") & vbCr
                    arrived = True
                ElseIf scanning AndAlso Not inTraffic AndAlso clock.ElapsedMilliseconds >= nextTraffic AndAlso clock.ElapsedMilliseconds >= lastCommand + QuietTime Then
                    arrived = NextHit()
                End If
            End SyncLock
            If arrived AndAlso portOpen Then RaiseEvent DataReceived(Me, Nothing)
        Loop
    End Sub

    ' Moves the scan on to the next programmed channel of the selected banks and opens its squelch.
    Private Function NextHit() As Boolean
        For stepCount As Integer = 1 To 1000
            Dim number As Integer = (current + stepCount) Mod 1000
            If memories(number) <> "00000000" AndAlso banks.Contains(Chr(65 + number \ 50)) Then
                current = number
                inTraffic = True
                nextTraffic = clock.ElapsedMilliseconds + HoldTime
                received &= If(trunking, "ID S " & TrafficId(), "+") & vbCr
                Return True
            End If
        Next
        Return False
    End Function
End Class
