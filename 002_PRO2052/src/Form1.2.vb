Imports System.Threading
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Sub messageRecieved()
        ' ReadExisting returns whatever is buffered. Label1 changes only when exactly "+" or "-"
        ' with a carriage return arrived on its own; longer or split reads leave it as it was.
        messages = SerialPort1.ReadExisting()
        If StrComp(messages, "+" & vbCr) = 0 Then
            messages = "Talking"
            SetTextMsg(messages)
        End If
        If StrComp(messages, "-" & vbCr) = 0 Then
            messages = "Squelch"
            SetTextMsg(messages)
        End If
    End Sub

    Sub freqRecieved()
        ' Nothing for an Integer gives 0, so format starts at 0 on every call.
        Dim format As Integer = Nothing
        Dim DelayBool As Boolean
        Dim LockBool As Boolean

        Delay = 0
        DelayBool = False
        LockBool = False


        ' In upload mode the scan and squelch handling is skipped, and only the OK check after it
        ' asks for the channel.
        If StrComp(mode2, "upload") = 0 Then
        Else

            ' A reply over 14 characters starting with C clears the trunk flag. Format 1 keeps the
            ' pause block below from running unless a later branch sets format back to 0.
            If tempString.StartsWith("C") And tempString.Length > 14 Then            'fights with the loss of freq
                format = 1
                trunk = False
                Delay = 0
            End If

            ' "ID S" turns trunk on, while "ID E" leaves it as it is. Both clear tempString so the
            ' ID reply replaces the shown text, and both skip the squelch handling.
            If frequency.Contains("ID S") Then
                squelch = False
                trunk = True
                tempString = ""
                GoTo trunking
            End If
            If frequency.Contains("ID E") Then
                squelch = False
                tempString = ""
                GoTo trunking
            End If

            'checks to see if squelch is "open"
            'will read the frequency then
            'handles the squelch settings
            If StrComp(mode, "01") = 0 And StrComp(frequency, "OK" & vbCr) = 0 Or StrComp(mode, "01") = 0 And StrComp(frequency, "NG" & vbCr) = 0 Then

                format = 0
                tempString = ""
                squelch = True
                getchannel()

            End If

            If StrComp(mode, "00") = 0 And StrComp(frequency, "OK" & vbCr) = 0 Then

                format = 0
                tempString = ""
                squelch = True
                getchannel()

            End If
            If StrComp(mode, "00") = 0 And StrComp(frequency, "+" & vbCr) = 0 And trunk = False Or StrComp(mode, "00") = 0 And StrComp(frequency, "NG" & vbCr) = 0 And trunk = False Then
                format = 0
                tempString = ""
                squelch = True
            End If
            If StrComp(mode, "00") = 0 And StrComp(frequency, "-" & vbCr) = 0 And trunk = False Then
                format = 0
                tempString = ""
                frequency = "Scanning"
                squelch = False
            End If

            ' squelch is a form field and keeps its value between calls. This pause can therefore
            ' run on a call where no branch above matched, if an earlier call left squelch True.
            If squelch = True And format = 0 Then
                ' In scan mode a reply of three characters or fewer, such as "OK" plus carriage
                ' return, asks for the channel with MA again.
                If frequency.Length <= 3 And StrComp(mode, "00") = 0 Then
                    getchannel()

                End If
                ' Busy loop of a million increments that holds this thread before returning; how
                ' long it takes depends on the processor. Delay is reset afterwards because the
                ' carriage-return loop below counts with the same variable.
                Do While Delay < 1000000
                    Delay += 1
                Loop
                Delay = 0
            End If

        End If


        If StrComp(mode2, "upload") = 0 And StrComp(frequency, "OK" & vbCr) = 0 Then
            getchannel()
            Do While Delay < 1000000                        'delays before switching back to the Frequency_textbox1
                Delay += 1
            Loop
            Delay = 0
        End If

        'old style receive true format : OK
        'new style receive true format :SM02000,478,9625,990 - dated
trunking:

        ' In trunk mode a "-" reply shows "Scanning" and clears trunk, so the next "-" reply is
        ' handled by the conventional branch above.
        If StrComp(mode, "00") = 0 And StrComp(frequency, "-" & vbCr) = 0 And trunk = True Then
            tempString = ""
            frequency = "Scanning"
            trunk = False
        End If

        ' Only the first O, K, + and - are removed. "OK" plus carriage return therefore shrinks to
        ' an empty string, and so does "+" plus carriage return.
        If frequency.Contains("O") Then
            frequency = frequency.Remove(frequency.IndexOf("O"), 1)
        End If
        If frequency.Contains("K") Then
            frequency = frequency.Remove(frequency.IndexOf("K"), 1)
        End If
        If frequency.Contains("+") Then
            frequency = frequency.Remove(frequency.IndexOf("+"), 1)
        End If
        If frequency.Contains("-") Then
            frequency = frequency.Remove(frequency.IndexOf("-"), 1)
        End If
        ' Removes at most 11 carriage returns per call. Delay counts the removals and the loop
        ' leaves once it passes 10, resetting Delay for its next use.
        While frequency.Contains(vbCr)
            Delay += 1
            frequency = frequency.Remove(frequency.IndexOf(vbCr), 1)
            If Delay > 10 Then
                Delay = 0
                Exit While
            End If
        End While

        ' Only the first "NG" is dropped.
        If frequency.Contains("NG") Then
            frequency = frequency.Remove(frequency.IndexOf("NG"), 2)

        End If
        ' A reply can arrive split across several reads, so each cleaned piece is appended to
        ' tempString and the joined text is displayed and searched for flags. Only the reply
        ' branches above and the buttons that clear it ever empty tempString.
        tempString += frequency
        DelayBool = tempString.Contains("DN")
        LockBool = tempString.Contains("LN")

        ' A "DN" anywhere in the joined reply shows the Delay label and an "LN" shows the Lockout
        ' label; each label is emptied when its flag is absent.
        If DelayBool = True Then
            DelayString = "Delay"
            ToolStripStatusLabel1.Text = DelayString
        Else : DelayString = ""
            ToolStripStatusLabel1.Text = DelayString
        End If
        If LockBool = True Then
            LockoutString = "Lockout"
            ToolStripStatusLabel2.Text = LockoutString
        Else : LockoutString = ""
            ToolStripStatusLabel2.Text = LockoutString
        End If

        ' TF is checked before TN, so a reply carrying both shows Conv.
        If tempString.Contains("TF") Then
            TrunkString = "Conv"
            ToolStripStatusLabel3.Text = TrunkString
        ElseIf tempString.Contains("TN") Then
            TrunkString = "Trnk"
            ToolStripStatusLabel3.Text = TrunkString
        Else : TrunkString = ""
            ToolStripStatusLabel3.Text = TrunkString
        End If

        If TextBox5.Text = "" Then
            ToolStripStatusLabel3.Text = TrunkString
        End If
        SetTextFreq(tempString)
    End Sub


    Private Sub SetTextMsg(ByVal messagesTextMsg As String)
        ' InvokeRequired to handle thread calls

        If Label1.InvokeRequired Then
            Dim d As New SetTextCallback1(AddressOf SetTextMsg)
            Me.Invoke(d, New Object() {(messagesTextMsg)})
        Else
            Label1.Text = messagesTextMsg
        End If

    End Sub

    Private Sub SetTextFreq(ByVal messagesTextFreq As String)
        ' InvokeRequired to handle thread calls

        If TextBox5.InvokeRequired Then
            Dim d As New SetTextCallback2(AddressOf SetTextFreq)
            Me.Invoke(d, New Object() {(messagesTextFreq)})
        Else
            TextBox5.Text = messagesTextFreq
        End If

    End Sub

    Private Sub SetHitList(ByVal hitMessages As String)


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Digit keys send KEY02, a space and the digit; Button14 sends 0 the same way.
        ProCommands = "KEY02 1" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ProCommands = "KEY02 2" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ProCommands = "KEY02 3" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ProCommands = "KEY02 4" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        ProCommands = "KEY02 5" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        ProCommands = "KEY02 6" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        ProCommands = "KEY02 7" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

        ProCommands = "KEY02 8" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        ProCommands = "KEY02 9" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        ProCommands = "KEY03" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        ProCommands = "KEY02 0" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        ProCommands = "KEY04" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        trunk = False
        ProCommands = "KEY00" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
            TextBox5.Text = ""                  'clears the textbox
            ' mode only changes when the command went out; freqRecieved reads "00" as scan mode.
            mode = "00"                        'sets mode for scanning
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        ProCommands = "KEY01" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)
            mode = "01"                             'sets mode for manual
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
        manualchannel = False
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        ProCommands = "KEY05" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        ProCommands = "KEY06" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)              'and if its closed display msg box
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click

        ProCommands = "KEY07" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port   
            SerialPort1.Write(ProCommands)
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
        ' After the key is sent, an ID reply on screen asks the radio for the ID with IC.
        ' tempString is cleared so the next reply is not appended to the old one.
        If TextBox5.Text.Contains("ID S") Or TextBox5.Text.Contains("ID E") Or TextBox5.Text.Contains("IC") Then
            getID()
        End If
        manualchannel = False
        tempString = ""
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click

        ProCommands = "KEY08" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port   
            SerialPort1.Write(ProCommands)
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
        If TextBox5.Text.Contains("ID S") Or TextBox5.Text.Contains("ID E") Or TextBox5.Text.Contains("IC") Then
            getID()
        End If
        manualchannel = False
        tempString = ""
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click

        ProCommands = "KEY09" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port   
            SerialPort1.Write(ProCommands)
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
        tempString = ""
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click

        ProCommands = "KEY10" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port    
            SerialPort1.Write(ProCommands)
            mode = "02"                 'sets mode for searching
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click

        ProCommands = "KEY11" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port   
            SerialPort1.Write(ProCommands)
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click

        ProCommands = "KEY12" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port         
            SerialPort1.Write(ProCommands)
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click

        If trunk = False Then
            trunk = True
            Label1.Text = "Trunking"
            mode = "00"
        Else
            trunk = False
        End If
        ProCommands = "KEY13" & vbCr

        If SerialPort1.IsOpen Then              'if serial is open write to serial port 
            SerialPort1.Write(ProCommands)
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click


        ProCommands = "KEY14" & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)

        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        Dim locoutString As String
        Dim fremoutString As String = ""

        locoutString = ""
        manualchannel = False
        autochannel = False
        tempString = ""
        frequency = ""
        TextBox5.Text = ""
        '5 instants of the string gives one if pro 2032 has 8 digits.
        'Static entries, not user entries. so edit is a user-only entry thing
        'if frequecy is less than ?
        '00XXXX000
        '00XXX.XX0
        '00XX.XXX0
        '00X.XXXX
        fremoutString = TextBox3.Text
        ' A bare 0 becomes eight zeros.
        If fremoutString = "0" Then
            fremoutString = "00000000"
        End If
        ' Each rule below turns the entry into eight digits with no point, four before it and four
        ' after. For example "12.5" becomes "00125000", "123.45" becomes "01234500" and
        ' "1234.5678" becomes "12345678". Once a rule fires the point is gone, IndexOf returns -1
        ' and no later rule matches. Text with no point (other than "0") or with the point
        ' elsewhere is sent unchanged.
        If fremoutString.IndexOf(".") = 2 And fremoutString.Length = 4 Then
            fremoutString = "00" & fremoutString.Remove(2, 1) & "000"
        End If
        If fremoutString.IndexOf(".") = 2 And fremoutString.Length = 5 Then
            fremoutString = "00" & fremoutString.Remove(2, 1) & "00"
        End If
        If fremoutString.IndexOf(".") = 2 And fremoutString.Length = 6 Then
            fremoutString = "00" & fremoutString.Remove(2, 1) & "0"
        End If
        If fremoutString.IndexOf(".") = 2 And fremoutString.Length = 7 Then
            fremoutString = "00" & fremoutString.Remove(2, 1)
        End If
        If fremoutString.IndexOf(".") = 3 And fremoutString.Length = 5 Then
            fremoutString = "0" & fremoutString.Remove(3, 1) & "000"
        End If
        If fremoutString.IndexOf(".") = 3 And fremoutString.Length = 6 Then
            fremoutString = "0" & fremoutString.Remove(3, 1) & "00"
        End If
        If fremoutString.IndexOf(".") = 3 And fremoutString.Length = 7 Then
            fremoutString = "0" & fremoutString.Remove(3, 1) & "0"
        End If
        If fremoutString.IndexOf(".") = 3 And fremoutString.Length = 8 Then
            fremoutString = "0" & fremoutString.Remove(3, 1)
        End If
        If fremoutString.IndexOf(".") = 4 And fremoutString.Length = 6 Then
            fremoutString = fremoutString.Remove(4, 1) & "000"
        End If
        If fremoutString.IndexOf(".") = 4 And fremoutString.Length = 7 Then
            fremoutString = fremoutString.Remove(4, 1) & "00"
        End If
        If fremoutString.IndexOf(".") = 4 And fremoutString.Length = 8 Then
            fremoutString = fremoutString.Remove(4, 1) & "0"
        End If
        If fremoutString.IndexOf(".") = 4 And fremoutString.Length = 9 Then
            fremoutString = fremoutString.Remove(4, 1)
        End If

        locoutString = TextBox2.Text
        ' Only a two-digit channel is padded, so "12" becomes "012"; a single digit is sent as
        ' typed.
        If locoutString.Length = 2 Then
            locoutString = "0" & locoutString
        End If

        ProCommands = "PM" & locoutString & " " & fremoutString & vbCr
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If
        If SerialPort1.IsOpen Then              'if serial is open write to serial port
            SerialPort1.Write("MA " & vbCr)
        Else
            MsgBox("Serial Port not Opened")    ' to tell the user Serial port is shut
        End If

    End Sub


    Private Sub getchannel()
        ProCommands = "MA" & vbCr
        SerialPort1.Write(ProCommands)
        trigger = False
    End Sub

    Private Sub getID()
        count = SerialPort1.BytesToRead
        clrTxt = ""
        ProCommands = "IC" & vbCr
        SerialPort1.Write(ProCommands)
        trigger = False
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged


        '00F3XXXXC0653                  - format for trunk
        '00F3XXXXC0653TN0500            - format for trunking no delay or lockout
        '00F3XXXXC0653TF0000DN0000LN0000    - format for fire/ police
        If StrComp(mode2, "upload") = 0 Then
            ' In upload mode every change of the box, clears included, is stored in the current
            ' slot. A later change within the same tick overwrites it.
            channels(chanCount) = TextBox5.Text
        End If

        If TextBox5.Text.Contains("NG" & vbCr) Then
            TextBox5.Text = TextBox5.Text.Remove(TextBox5.Text.IndexOf("NG"), 2)
        End If
        ' And binds tighter than Or, so an "ID E" reply starts the marquee even when the port is
        ' closed.
        If SerialPort1.IsOpen And TextBox5.Text = "Scanning" Or TextBox5.Text.Contains("ID E") Then
            LogOneShot = 0
            ToolStripProgressBar1.MarqueeAnimationSpeed = 50    'scanning progress bar
        Else
            ToolStripProgressBar1.MarqueeAnimationSpeed = 0     'not scanning progress bar
        End If

        ' Only the first 14 characters stay in the box. The DN, LN, TF and TN flags after them
        ' were already read from tempString for the status labels.
        If TextBox5.Text.Length >= 14 And TextBox5.Text.Contains("C") And TextBox5.Text.Contains("F") Then 'if the string has the letters
            ' Setting Text here raises TextChanged again before this call finishes. The nested
            ' call sees exactly 14 characters, logs once and sets LogOneShot, so the outer call
            ' does not log the same hit a second time.
            TextBox5.Text = TextBox5.Text.Remove(14, TextBox5.Text.Length - 14)
        End If
        ' LogOneShot goes back to 0 only when the box shows "Scanning" or an "ID E" reply, so each
        ' hit between scans is logged once.
        If logEnable And StrComp(mode, "00") = 0 And LogOneShot = 0 And TextBox5.Text.Length = 14 Then
            logChannelInfo()
            LogOneShot = 1
        ElseIf logEnable And StrComp(mode, "00") = 0 And LogOneShot = 0 And TextBox5.Text.Contains("ID S ") And TextBox5.Text.Length >= 11 Then
            logIDInfo()
            LogOneShot = 1
        End If


    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        If StrComp(TextBox4.Text, "") = 0 Then
            MsgBox("No Data to download")
            Exit Sub
        End If
        If SerialPort1.IsOpen Then              'if serial is open write to serial port or not
            SerialPort1.Write("MA " & vbCr)
            ' Gives one slot per line of TextBox4; Preserve keeps the entries already in range.
            ReDim Preserve channels(TextBox4.Lines.Length - 1) 'set the array
            chanCount = 0 'resets channel count
            Timer3.Start() 'start the 1.8 second delay
            Button36.Visible = True 'show the download stop button
        Else : MsgBox("Serial Port not Opened") 'tell user what is wrong
            Button36.Visible = False 'hide the stop button
        End If
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        shutdown = True         'the shutdown variable lets the program close
        If SerialPort1.IsOpen Then                  'if the serial port is open,close it
            ProCommands = "QUN" & vbCr              'sends QUIT command to pro 2052
            SerialPort1.Write(ProCommands)          ' put command in the serial
            ' The message box holds the close until it is dismissed, which gives QUN time to leave
            ' the port before DiscardOutBuffer drops anything not yet sent.
            MsgBox("Disconnecting!", MsgBoxStyle.Information)  'hate seeing this if program exits without help
            SerialPort1.DiscardOutBuffer()          'discards the output buffer
            SerialPort1.DiscardInBuffer()           'discard the input buffer
            SerialPort1.Close()                     'clsoes the serial terminal
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox3.Text = "19200"            'default to set the baud rate correctly
        TextBox5.Text = "Disconnected !!"   'standard message to indicate serial port is disconnected
        Timer1.Enabled = True               'eanbles the hit timer
        Timer2.Enabled = True               'Scanning timer enable
        ' Setting Enabled and then calling Stop leaves Timer2 and Timer3 stopped until they are
        ' started elsewhere, while Timer1 keeps running.
        Timer2.Stop()                       'Scanning timer stop
        Timer3.Enabled = True               'download timer enable
        Timer3.Stop()                       'Download timer Stop

        ' ComboBox2 shows the first port found, and with no ports it stays empty.
        For Each sPorts As String In My.Computer.Ports.SerialPortNames 'grabs the names of all available ports
            ComboBox2.Items.Add(sPorts)     'adds them to combobox2
            ComboBox2.Text = ComboBox2.Items(0).ToString()  'to get something in the combobox
        Next

    End Sub


    'the clear text box button
    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Dim x As Integer = 0
        ' Any answer other than Yes leaves the log as it is.
        x = MsgBox("Clear text box, are you sure?", MsgBoxStyle.YesNo, "Clear?")
        Select Case x
            Case Is = MsgBoxResult.Yes
                TextBox4.Text = ""
            Case Else
        End Select
    End Sub

    'the log enable button
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click

        If logEnable = True Then
            logEnable = False
            Button30.Text = "Log Enable"
            Button30.ForeColor = Color.Black
            Button30.BackColor = Color.White
        Else
            Button30.Text = "Log Disable"
            Button30.ForeColor = Color.LightGreen
            Button30.BackColor = Color.Black
            logEnable = True
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim i As Int16 = 0


        channel = startpos                              'start pos is a varible that has a value entered by the user

        ' startpos is padded to three digits, so 7 becomes "007" and 42 becomes "042"; an empty
        ' value becomes "000".
        If channel.Length = 0 Then                      'always grabs channel 001, 10, 100(0000,
            channel = "000" & channel
        End If
        If channel.Length = 1 Then                      'always grabs channel 001, 10, 100(000
            channel = "00" & channel
        End If
        If channel.Length = 2 Then                      'always grabs channel 001, 10, 100(000
            channel = "0" & channel
        End If

        ProCommands = "PM" & channel & vbCr
        ' A channel above 999 stops the timer instead of being sent. mode2 "upload" makes
        ' freqRecieved and TextBox5_TextChanged treat the replies as channel list data.
        If SerialPort1.IsOpen And channel <= 999 Then              'if serial is open write to serial port
            SerialPort1.Write(ProCommands)
            mode2 = "upload"
        Else
            Timer2.Stop()
        End If

        ' getchannel and getID set trigger back to False.
        trigger = True

        ' Once past endpos the collected replies go into TextBox4 one per line, then every slot is
        ' emptied. TextBox4 keeps its text because assigning Lines copies the strings into the
        ' box.
        If startpos > endpos Then                       'if startpos is more than endpost then scanning stops
            '''''''''''''''''''''''''''''''''''''''stuff for the upload channel menu
            Dim maxarray As Integer = channels.Length 'find the length of the array
            mode2 = ""
            Timer2.Stop()
            channel = "0"
            chanCount = 0
            TextBox4.Lines = channels 'put the current array into TextBox4
            Button35.Visible = False 'disable the button stop download
            For i = 0 To maxarray - 1 'for the max value of the loop from, change i
                channels(i) = "" 'set the value of the array back to empty
            Next
            '''''''''''''''''''''''''stuff for the upload channel menu
        End If
        startpos += 1                                   'The position value + 1
        ' chanCount moves with startpos, so TextBox5_TextChanged stores each reply in the next
        ' slot of channels.
        chanCount += 1
        tempString = ""                                 'rest tempstring
    End Sub

    'log function
    Sub logChannelInfo()
        Dim time As String
        Dim value As DateTime = DateTime.Now
        time = String.Format("{0:T}", value)
        '         =         00F3       XXXXC       0653                    string of data
        If TextBox5.Text.Length >= 14 Then
            ' Two spaces go in after the fourth character, so "00F3XXXXC0653T" shows as "00F3
            ' XXXXC0653T", followed by the time in the current culture's long time pattern.
            TextBox4.Text = TextBox4.Text & TextBox5.Text.Insert(4, "  ") & "   " & time & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' There is no length check here; the caller only calls it for text containing "ID S " that is
    ''' 11 or more characters long.
    ''' </summary>
    Sub logIDInfo()
        Dim time As String
        Dim value As DateTime = DateTime.Now
        time = String.Format("{0:T}", value)
        '                    =      XXXX         string of data
        TextBox4.Text += TextBox5.Text & "   " & time & vbCrLf
    End Sub

    Private Sub Button30_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button30.MouseDown
        Button30.Text = "***********"

    End Sub

    Private Sub Button30_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.MouseHover
        TextBox4.BackColor = Color.Gold
    End Sub

    Private Sub Button30_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.MouseLeave
        TextBox4.BackColor = Color.FromName("InactiveCaptionText")
    End Sub

    Private Sub Button30_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button30.MouseUp
    End Sub

    Sub bankChange(ByVal SelectedBankString As String)
        ProCommands = "SB" & SelectedBankString & vbCr
        TextBox5.Text = ""
        If SerialPort1.IsOpen Then
            SerialPort1.Write(ProCommands)
        Else
            MsgBox("Serial Port not Opened")
        End If

    End Sub

    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        ' Set to the bank's state first, so the button changes only when a bank was actually added
        ' or removed.
        RadioButton1.Checked = bankMemoryA
        If bankMemoryA = False Then
            If bankString.Contains("A") = False Then
                ' bankString keeps the selected letters in click order, so clicking A and then C
                ' sends "SBAC".
                bankString = bankString & "A"
                bankChange(bankString)
                RadioButton1.Checked = True
                bankMemoryA = True
            End If
        Else
            ' A bank is removed only while another remains, so the SB command always carries at
            ' least one letter. Trying to remove the last bank sends nothing.
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("A"), 1)
                bankChange(bankString)
                RadioButton1.Checked = False
                bankMemoryA = False
            End If
        End If
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        RadioButton2.Checked = bankMemoryB
        If bankMemoryB = False Then
            If bankString.Contains("B") = False Then
                bankString = bankString & "B"
                bankChange(bankString)
                RadioButton2.Checked = True
                bankMemoryB = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("B"), 1)
                bankChange(bankString)
                RadioButton2.Checked = False
                bankMemoryB = False
            End If
        End If
    End Sub

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        RadioButton3.Checked = bankMemoryC
        If bankMemoryC = False Then
            If bankString.Contains("C") = False Then
                bankString = bankString & "C"
                bankChange(bankString)
                RadioButton3.Checked = True
                bankMemoryC = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("C"), 1)
                bankChange(bankString)
                RadioButton3.Checked = False
                bankMemoryC = False
            End If
        End If
    End Sub

    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        RadioButton4.Checked = bankMemoryD
        If bankMemoryD = False Then
            If bankString.Contains("D") = False Then
                bankString = bankString & "D"
                bankChange(bankString)
                RadioButton4.Checked = True
                bankMemoryD = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("D"), 1)
                bankChange(bankString)
                RadioButton4.Checked = False
                bankMemoryD = False
            End If
        End If
    End Sub

    Private Sub RadioButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        RadioButton5.Checked = bankMemoryE
        If bankMemoryE = False Then
            If bankString.Contains("E") = False Then
                bankString = bankString & "E"
                bankChange(bankString)
                RadioButton5.Checked = True
                bankMemoryE = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("E"), 1)
                bankChange(bankString)
                RadioButton5.Checked = False
                bankMemoryE = False
            End If
        End If
    End Sub
End Class
