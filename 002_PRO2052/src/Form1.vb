' Drives a serial-attached device from the form: one button opens the port at the chosen name and
' speed and sends the KEY00 and QUN commands, another resets channel and bank state and closes the
' port, and a third sends the combo box text as a raw command. Incoming text is read into
' frequency and passed to freqRecieved, but only while shutdown is False. The connect button
' clears shutdown and the disconnect button sets it before closing, so replies that arrive during
' or after the disconnect are not processed.
Imports System.IO.Ports
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        ' trigger is set on every receive, even while shutdown is True.
        trigger = True

        If shutdown = False Then

            ' ReadExisting returns whatever characters are buffered right now, so frequency may
            ' hold part of a reply or several replies, and each event overwrites the previous
            ' value. SerialPort raises this event on a secondary thread, not the UI thread.
            frequency = SerialPort1.ReadExisting

            freqRecieved()
        End If
    End Sub

    Private Sub SerialPort1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles SerialPort1.Disposed


    End Sub

    Private Sub SerialPort1_ErrorReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles SerialPort1.ErrorReceived

    End Sub

    Private Sub SerialPort1_PinChanged(ByVal sender As Object, ByVal e As System.IO.Ports.SerialPinChangedEventArgs) Handles SerialPort1.PinChanged
        ' PinChanged fires whenever a control line such as CTS, DSR, CD or Ring changes, so every
        ' change shows a modal box.
        MsgBox("Pin changed")

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Clearing shutdown lets DataReceived hand data to freqRecieved again after an earlier
        ' disconnect.
        Timer1.Start()
        shutdown = False



        ' CInt throws if the speed text is not a whole number.
        SerialPort1.BaudRate = CInt(ComboBox3.Text)

        ' BaudRate is applied above even when the port is already open, so pressing this while
        ' connected still changes the speed.
        If SerialPort1.IsOpen = False Then
            ' PortName can only be changed while the port is closed.
            SerialPort1.PortName = ComboBox2.Text
            Try
                ' If Open fails, the error text is shown and the method returns before any command
                ' is written.
                SerialPort1.Open()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            Label10.Text = ("Connected at " & ComboBox3.Text)
            TextBox5.Text = ("Connected at " & ComboBox3.Text)
        Else
            MsgBox("Port already opened")
        End If
        ' This runs the same handler as clicking RadioButton1, and it runs before KEY00 is sent.
        RadioButton1_Click(sender, e)
        ' Each command sent to the device ends with a carriage return.
        ProCommands = "KEY00" & vbCr

        ' send a quick key code to go to default channel

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(ProCommands)

            TextBox5.Text = ""

            ' mode is recorded as "00" only when the KEY00 write actually happened.
            mode = "00"

        Else
            MsgBox("Serial Port not Opened")
        End If

        ' The port state is checked again before this second write, so a closed port shows a
        ' separate message for each command.
        ProCommands = "QUN" & vbCr ' Turn of display interrogation 

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(ProCommands)

        Else
            MsgBox("Serial Port not Opened")

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Disconnect from the device


        Delay = 0
        ' These resets happen whether or not the port is open, so the next connect starts from a
        ' clean connection state.
        myBaud = BaudRate1
        connectCount = 0
        connected = False

        Label10.Text = "~~~~~~~~~~~~~~~~"
        ' All twenty channel radio buttons and the matching bankMemory flags are cleared together,
        ' and bankString is emptied, so no channel or bank stays marked after a disconnect.
        RadioButton1.Checked = False

        RadioButton2.Checked = False

        RadioButton3.Checked = False

        RadioButton4.Checked = False

        RadioButton5.Checked = False

        RadioButton6.Checked = False

        RadioButton7.Checked = False

        RadioButton8.Checked = False

        RadioButton9.Checked = False

        RadioButton10.Checked = False

        RadioButton11.Checked = False

        RadioButton12.Checked = False
        RadioButton13.Checked = False
        RadioButton14.Checked = False
        RadioButton15.Checked = False
        RadioButton16.Checked = False
        RadioButton17.Checked = False
        RadioButton18.Checked = False
        RadioButton19.Checked = False
        RadioButton20.Checked = False

        bankMemoryA = False
        bankMemoryB = False
        bankMemoryC = False
        bankMemoryD = False
        bankMemoryE = False
        bankMemoryF = False
        bankMemoryG = False
        bankMemoryH = False
        bankMemoryI = False
        bankMemoryJ = False
        bankMemoryK = False
        bankMemoryL = False
        bankMemoryM = False
        bankMemoryN = False
        bankMemoryO = False
        bankMemoryP = False
        bankMemoryQ = False
        bankMemoryR = False
        bankMemoryS = False
        bankMemoryT = False
        bankString = ""

        If SerialPort1.IsOpen = True Then

            ' Timer1 is stopped and shutdown is set before the buffers are flushed, so data that
            ' arrives while closing is read but not passed on.
            Timer1.Stop()
            shutdown = True

            ' Discarding drops unsent and unread bytes. As a result, QUN is the only output still
            ' queued when the port closes.
            SerialPort1.DiscardOutBuffer()
            SerialPort1.DiscardInBuffer()

            ProCommands = "QUN" & vbCr

            SerialPort1.Write(ProCommands) ' Turn off display routine - need this to go to CHAN 00 

            ' The modal box waits for the user before Close runs, so QUN has been handed to the
            ' port before it closes.
            MsgBox("Disconnecting!", MsgBoxStyle.Information)


            SerialPort1.Close()

        Else

            MsgBox("Port already closed")

        End If
        'Stop the animated progress bar

        ToolStripProgressBar1.MarqueeAnimationSpeed = 0
        ' The status text is set even when the port was already closed.
        TextBox5.Text = "Disconnected !!"

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        ' The combo box text is sent as typed, with only a carriage return added. An empty entry
        ' sends just the carriage return.
        ProCommands = ComboBox1.Text & vbCr

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(ProCommands)


        Else
            MsgBox("Serial Port not Opened")

        End If

        ' After the send, manualchannel and autochannel are cleared and tempString and frequency
        ' are emptied. The next reply therefore starts from empty strings, and the channel mode
        ' flags are off.
        trigger = True
        manualchannel = False
        autochannel = False
        tempString = ""
        frequency = ""

        TextBox5.Text = ""

    End Sub

End Class
