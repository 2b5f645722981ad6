' Keeps the text of the list box, the serial port and a set of flags in step for a Windows Forms
' program that drives a device over SerialPort1. The F to T bank buttons add or remove their
' letter in bankString, keep each matching bankMemory flag in step with it, and pass the new
' string to bankChange. TextBox4 holds a channel list, one line per channel. That list can be
' loaded from a file, saved, cleaned by FixFormat, counted and sorted by Button39, or sent to the
' device one line per Timer3 tick as "PM" commands. Button33 sets up a channel range and starts
' Timer2, and Button37 sends a single "MA" request. chanCount and channels are shared by Button33,
' Timer3, Button36 and FixFormat, so resetting one of them affects the others.
Option Explicit On
Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Class-level Variables "

    '** Class-level variables & flags
    '***********************************************************
    Delegate Sub SetTextCallback1(ByVal [messageTextM] As String)
    Delegate Sub SetTextCallback2(ByVal [messageTextF] As String)
    Delegate Sub SetTextCallback3(ByVal [messageTextH] As String)

    ''' <summary>
    ''' ProCommands holds the last command string that Timer3 built and wrote to the port; channel
    ''' is reset to "0" when a range download is stopped or an upload finishes.
    ''' </summary>
    Dim ProCommands, frequency, messages, channel, TrunkString, DelayString, LockoutString, clrTxt As String
    Dim tempString As String = ""
    Dim mode As String = ""
    Dim mode2 As String = ""
    ''' <summary>
    ''' Holds one letter for each selected bank, in the order they were selected, such as "FH".
    ''' </summary>
    Dim bankString As String = ""
    ''' <summary>
    ''' Each flag should be True exactly while its letter is in bankString; the click handlers
    ''' depend on this when they look up and remove the letter.
    ''' </summary>
    Dim bankMemoryA, bankMemoryB, bankMemoryC, bankMemoryD, bankMemoryE, bankMemoryF, bankMemoryG, bankMemoryH, bankMemoryI, bankMemoryJ As Boolean
    Dim bankMemoryK, bankMemoryL, bankMemoryM, bankMemoryN, bankMemoryO, bankMemoryP, bankMemoryQ, bankMemoryR, bankMemoryS, bankMemoryT As Boolean
    Dim trigger, shutdown, squelch, trunk, manualchannel, autochannel, logEnable, connected As Boolean
    ''' <summary>
    ''' chanCount is the index of the TextBox4 line that Timer3 handles on its next tick; startpos
    ''' and endpos hold the last accepted range from Button33.
    ''' </summary>
    Dim Delay, chanCount, startpos, endpos, LogOneShot, count, connectCount, myBaud, BaudRate1 As Integer
    ''' <summary>
    ''' Holds one result slot per channel line during a transfer; Button33 sizes it and Timer3 fills
    ''' and trims it.
    ''' </summary>
    Dim channels() As String


#End Region '"Class-level Variables"

#Region " Mode Radio Buttons "
    '** Mode option buttons F thru T
    '*******************************************************
Private Sub RadioButton6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.Click
        ' Setting the button to the bank's state first means it only changes once the bank has
        ' been added to or removed from bankString.
        RadioButton6.Checked = bankMemoryF
        ' Adds the letter only if it is not already present, so the same letter never appears
        ' twice; if it is already present, the button stays unchecked.
        If Not bankMemoryF Then
            If Not bankString.Contains("F") Then
                Me.bankString += "F"
                bankChange(bankString)
                RadioButton6.Checked = True
                bankMemoryF = True
            End If
        Else
            ' Refuses to remove the last remaining letter. For example, with bankString "F" the
            ' length is 1, so nothing changes, and the button stays checked because Checked was
            ' restored above.
            If bankString.Length > 1 Then
                ' IndexOf finds the letter only because the flag is True only while the letter is
                ' in bankString.
                bankString = bankString.Remove(bankString.IndexOf("F"), 1)
                bankChange(bankString)
                RadioButton6.Checked = False
                bankMemoryF = False
            End If
        End If
    End Sub

''' <summary>
''' This handler and every one down to RadioButton20 repeat the RadioButton6 logic with their own
''' letter and flag, so a change to the toggle rules must be made in all fifteen.
''' </summary>
Private Sub RadioButton7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.Click
        RadioButton7.Checked = bankMemoryG
        If Not bankMemoryG Then
            If Not bankString.Contains("G") Then
                Me.bankString += "G"
                bankChange(bankString)
                RadioButton7.Checked = True
                bankMemoryG = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("G"), 1)
                bankChange(bankString)
                RadioButton7.Checked = False
                bankMemoryG = False
            End If
        End If
    End Sub

Private Sub RadioButton8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton8.Click
        RadioButton8.Checked = bankMemoryH
        If Not bankMemoryH Then
            If Not bankString.Contains("H") Then
                Me.bankString += "H"
                bankChange(bankString)
                RadioButton8.Checked = True
                bankMemoryH = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("H"), 1)
                bankChange(bankString)
                RadioButton8.Checked = False
                bankMemoryH = False
            End If
        End If
    End Sub

Private Sub RadioButton9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton9.Click
        RadioButton9.Checked = bankMemoryI
        If Not bankMemoryI Then
            If Not bankString.Contains("I") Then
                Me.bankString += "I"
                bankChange(bankString)
                RadioButton9.Checked = True
                bankMemoryI = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("I"), 1)
                bankChange(bankString)
                RadioButton9.Checked = False
                bankMemoryI = False
            End If
        End If
    End Sub

Private Sub RadioButton10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton10.Click
        RadioButton10.Checked = bankMemoryJ
        If Not bankMemoryJ Then
            If Not bankString.Contains("J") Then
                Me.bankString += "J"
                bankChange(bankString)
                RadioButton10.Checked = True
                bankMemoryJ = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("J"), 1)
                bankChange(bankString)
                RadioButton10.Checked = False
                bankMemoryJ = False
            End If
        End If
    End Sub

Private Sub RadioButton11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton11.Click
        RadioButton11.Checked = bankMemoryK
        If Not bankMemoryK Then
            If Not bankString.Contains("K") Then
                Me.bankString += "K"
                bankChange(bankString)
                RadioButton11.Checked = True
                bankMemoryK = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("K"), 1)
                bankChange(bankString)
                RadioButton11.Checked = False
                bankMemoryK = False
            End If
        End If
    End Sub

Private Sub RadioButton12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton12.Click
        RadioButton12.Checked = bankMemoryL
        If Not bankMemoryL Then
            If Not bankString.Contains("L") Then
                Me.bankString += "L"
                bankChange(bankString)
                RadioButton12.Checked = True
                bankMemoryL = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("L"), 1)
                bankChange(bankString)
                RadioButton12.Checked = False
                bankMemoryL = False
            End If
        End If
    End Sub

Private Sub RadioButton13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton13.Click
        RadioButton13.Checked = bankMemoryM
        If Not bankMemoryM Then
            If Not bankString.Contains("M") Then
                Me.bankString += "M"
                bankChange(bankString)
                RadioButton13.Checked = True
                bankMemoryM = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("M"), 1)
                bankChange(bankString)
                RadioButton13.Checked = False
                bankMemoryM = False
            End If
        End If
    End Sub

Private Sub RadioButton14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton14.Click
        RadioButton14.Checked = bankMemoryN
        If Not bankMemoryN Then
            If Not bankString.Contains("N") Then
                Me.bankString += "N"
                bankChange(bankString)
                RadioButton14.Checked = True
                bankMemoryN = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("N"), 1)
                bankChange(bankString)
                RadioButton14.Checked = False
                bankMemoryN = False
            End If
        End If
    End Sub

Private Sub RadioButton15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton15.Click
        RadioButton15.Checked = bankMemoryO
        If Not bankMemoryO Then
            If Not bankString.Contains("O") Then
                Me.bankString += "O"
                bankChange(bankString)
                RadioButton15.Checked = True
                bankMemoryO = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("O"), 1)
                bankChange(bankString)
                RadioButton15.Checked = False
                bankMemoryO = False
            End If
        End If
    End Sub

Private Sub RadioButton16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton16.Click
        RadioButton16.Checked = bankMemoryP
        If Not bankMemoryP Then
            If Not bankString.Contains("P") Then
                Me.bankString += "P"
                bankChange(bankString)
                RadioButton16.Checked = True
                bankMemoryP = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("P"), 1)
                bankChange(bankString)
                RadioButton16.Checked = False
                bankMemoryP = False
            End If
        End If
    End Sub

Private Sub RadioButton17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton17.Click
        RadioButton17.Checked = bankMemoryQ
        If Not bankMemoryQ Then
            If Not bankString.Contains("Q") Then
                Me.bankString += "Q"
                bankChange(bankString)
                RadioButton17.Checked = True
                bankMemoryQ = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("Q"), 1)
                bankChange(bankString)
                RadioButton17.Checked = False
                bankMemoryQ = False
            End If
        End If
    End Sub

Private Sub RadioButton18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton18.Click
        RadioButton18.Checked = bankMemoryR
        If Not bankMemoryR Then
            If Not bankString.Contains("R") Then
                Me.bankString += "R"
                bankChange(bankString)
                RadioButton18.Checked = True
                bankMemoryR = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("R"), 1)
                bankChange(bankString)
                RadioButton18.Checked = False
                bankMemoryR = False
            End If
        End If
    End Sub

Private Sub RadioButton19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton19.Click
        RadioButton19.Checked = bankMemoryS
        If Not bankMemoryS Then
            If Not bankString.Contains("S") Then
                Me.bankString += "S"
                bankChange(bankString)
                RadioButton19.Checked = True
                bankMemoryS = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("S"), 1)
                bankChange(bankString)
                RadioButton19.Checked = False
                bankMemoryS = False
            End If
        End If
    End Sub

Private Sub RadioButton20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton20.Click
        RadioButton20.Checked = bankMemoryT
        If Not bankMemoryT Then
            If Not bankString.Contains("T") Then
                Me.bankString += "T"
                bankChange(bankString)
                RadioButton20.Checked = True
                bankMemoryT = True
            End If
        Else
            If bankString.Length > 1 Then
                bankString = bankString.Remove(bankString.IndexOf("T"), 1)
                bankChange(bankString)
                RadioButton20.Checked = False
                bankMemoryT = False
            End If
        End If
    End Sub

#End Region 'Mode Radio Buttons



#Region " ComboBox Info "


    Private Sub ComboBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.MouseHover
        ' Sets a tooltip only for these three exact texts; any other text leaves the tooltip that
        ' was set before.
        Select Case ComboBox1.Text
            Case "PM### ########"
                ToolTip1.SetToolTip(Me.ComboBox1, "Check frequency stored in a channel.")
            Case "DL"
                ToolTip1.SetToolTip(Me.ComboBox1, "Check if delay is on.")
            Case "QU"
                ToolTip1.SetToolTip(Me.ComboBox1, "Check if squelch monitor is on.")
        End Select
    End Sub



Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    End Sub

#End Region 'ComboBox Info

#Region " CHANNEL POINT & Outputs "

Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
    End Sub

#End Region ' CHANNEL POINT & Outputs

#Region " Menu Item JUNK "
    ''' <summary>
    ''' Has no Handles clause here, so it runs only if it is wired up elsewhere. It copies a file
    ''' from a network share to a local drive and then pings a host, reporting each result in a
    ''' message box.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim err_integer As Integer = 0
        Dim all_good As Boolean = False

        err_integer = 0
        Dim strError As String = ""
        Try
            My.Computer.Network.DownloadFile _
            ("\\pat-pc.example\c\test.txt", "d:\test.txt")

        Catch ex As Exception

            ' Formatting ex with {0} puts the whole exception text in the message, not just its
            ' Message property.
            strError = String.Format("An error occurred: '{0}'", ex)

            MsgBox(strError)

        End Try

        err_integer = Err.Number
        If err_integer > 0 Then
            MsgBox(err_integer.ToString)
        End If

        ' The ping runs whether or not the download above worked.
        all_good = My.Computer.Network.Ping("pat-pc.example")
        If all_good Then
            MsgBox("Pat's computer IS responding !!", MsgBoxStyle.OkOnly)
        Else
            MsgBox("Pat's computer is NOT responding !!", MsgBoxStyle.OkOnly)
        End If

    End Sub

#End Region 'Menu Item Junk

#Region " File Menu - Functions and Routines (Open, Save, Upload) "
    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        Dim Startrange As Integer = 0
        Dim Endrange As Integer = 0
        ' Empty boxes are set to "0" before CInt; text that is not a number still reaches CInt and
        ' throws.
        If TextBox1.Text = "" Then
            TextBox1.Text = "0"
        End If
        If TextBox6.Text = "" Then
            TextBox6.Text = "0"
        End If
        Startrange = CInt(TextBox1.Text)
        Endrange = CInt(TextBox6.Text)

        ' A reversed range resets only the start to 0 and keeps the end.
        If Startrange > Endrange Then
            Startrange = 0
            MsgBox("starting channel must be less than ending channel", MsgBoxStyle.Information, "Channel position warning")
        End If
        ' Sizes channels from the range. For example, start 10 and end 20 give an upper bound of
        ' 11, which is 12 slots; Preserve keeps any entries already there.
        ReDim Preserve channels(Endrange + 1 - Startrange)
        ' Accepts the range only when 0 <= start < end <= 999. Otherwise the box is reset to "0"
        ' and startpos keeps its earlier value; equal start and end fail both checks.
        If Startrange >= 0 And Startrange < Endrange And Startrange <= 999 Then
            startpos = Startrange
        Else
            TextBox1.Text = "0"
        End If
        If Endrange >= 0 And Endrange > Startrange And Endrange <= 999 Then
            endpos = CInt(TextBox6.Text)
        Else
            TextBox6.Text = "0"
        End If
        TextBox4.Lines = New String() {}
        chanCount = 0
        ' Timer2 drives the range transfer, so nothing starts unless the port is already open.
        If (SerialPort1.IsOpen = True) Then
            Timer2.Start()
        Else
            MsgBox("Serial Port not Opened")
        End If
        TextBox5.Text = ""
        TextBox4.Text = ""
        ' Shows Button35, which resets the range and stops Timer2.
        Button35.Visible = True
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click

        If TextBox4.Text = "" Then
            MsgBox("No data to save!")
            Exit Sub
        End If
        savefile()
    End Sub


    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        ' A cancelled dialog leaves TextBox4 untouched.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        OpenFileDialog1.CheckPathExists = True
        Dim Path As String = OpenFileDialog1.FileName
        Dim DiskText As String
        ' Any error from ReadAllText is not thrown; the Err checks below pick it up instead.
        On Error Resume Next
        DiskText = My.Computer.FileSystem.ReadAllText(Path)
        ' 53 is the Visual Basic file-not-found error number.
        If Err.Number = 53 Then
            MsgBox("File does not exist!...  " & Err.Number)
        ElseIf Err.Number <> 0 Then
            MsgBox(Err.Description)
        Else
            ' Replaces the list only when the file has text, so an empty file keeps the current
            ' list.
            If DiskText > "" Then
                TextBox4.Text = DiskText
            End If
        End If
        Resume Next
        OpenFileDialog1.Dispose()
    End Sub

    Private Sub savefile()
        Dim FileLoc As String = ""
        ' A cancelled dialog clears FileName, so the check below skips writing.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then SaveFileDialog1.FileName = ""
        If SaveFileDialog1.FileName > "" Then
            FileLoc = SaveFileDialog1.FileName
            ' False means any existing file is overwritten, not appended to.
            My.Computer.FileSystem.WriteAllText _
            (FileLoc, TextBox4.Text, False)
            MsgBox("Your file was saved as " & FileLoc)
        End If
        SaveFileDialog1.Dispose()

    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click

        ' Clears the range and counter so a later Button33 click starts fresh.
        startpos = 0
        endpos = 0
        channel = "0"
        chanCount = 0
        Button35.Visible = False
        Timer2.Stop()
    End Sub

    ''' <summary>
    ''' Sends one TextBox4 line per tick, indexed by chanCount, which the last line of this method
    ''' advances every tick. The finishing block runs on the tick after the last line, when
    ''' chanCount equals the line count. This method needs channels to already have at least one
    ''' slot per line.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

        Dim lineText As String = ""

        Dim cindex As Integer = 0
        If chanCount < TextBox4.Lines.Length Then

            lineText = TextBox4.Lines(chanCount)
            'FIND LENGTH AND LAST INDEX OF TEXTBOX LINES
            cindex = lineText.LastIndexOfAny(TextBox4.Lines(chanCount))

            ' cindex is the last index of the line when searched for its own characters, which is
            ' always the length minus one, so cindex = 13 accepts only 14-character lines that
            ' contain both C and F.
            If TextBox4.Lines(chanCount).Contains("C") And TextBox4.Lines(chanCount).Contains("F") And cindex = 13 Then

                ' Example: "C001 F12345678" loses its first character to give "001 F12345678",
                ' then the F at index 4 to give "001 12345678". TextBox2 gets "001" and TextBox3
                ' gets " 12345678".
                channels(chanCount) = TextBox4.Lines(chanCount)
                channels(chanCount) = TextBox4.Lines(chanCount).Remove(0, 1)
                channels(chanCount) = channels(chanCount).Remove(4, 1)
                TextBox2.Text = channels(chanCount).Remove(3, 9)
                TextBox3.Text = channels(chanCount).Remove(0, 3)
                ' Puts the untouched line back in channels, so the final list shows it as it was
                ' typed.
                channels(chanCount) = lineText


            Else
                ' Clearing TextBox2 is what stops a command from being sent for this line below.
                channels(chanCount) = "skipped"
                TextBox2.Text = ""
            End If

            If TextBox2.Text > "" Then
                ' For the example above this builds "PM001 12345678" followed by a carriage
                ' return.
                ProCommands = "PM" & TextBox2.Text & TextBox3.Text & vbCr

                If (SerialPort1.IsOpen = True) Then
                    SerialPort1.Write(ProCommands)
                    mode2 = "Download"
                Else
                    MsgBox("Serial Port not Opened")
                    ' Stops the transfer at the first line that finds the port closed.
                    Timer3.Stop()
                End If
            End If


            TextBox5.Text = TextBox2.Text & TextBox3.Text

        End If

        ' Finishing tick: stops the timer and shows the result list.
        If chanCount = TextBox4.Lines.Length Then
            ' Trims channels to exactly one entry per line.
            ReDim Preserve channels(chanCount - 1)
            Dim dch As Short = 0
            Timer3.Stop()
            channel = "0"
            mode2 = ""
            ' Lines that were sent appear unchanged in the new list; every other line is replaced
            ' by "skipped".
            TextBox4.Lines = channels
            Button36.Visible = False
            For dch = 0 To channels.Length - 1
                channels(dch) = ""
            Next

            ' Entries were blanked above and chanCount was reset here so a following transfer
            ' starts clean.
            chanCount = 0
        End If
        chanCount = chanCount + 1
    End Sub


    ''' <summary>
    ''' Cancels an upload partway through; TextBox4 keeps whatever it showed, and every slot of
    ''' channels is blanked.
    ''' </summary>
    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        Dim dch As Short = 0
        Timer3.Stop()
        chanCount = 0
        Button36.Visible = False
        For dch = 0 To channels.Length - 1
            channels(dch) = ""
        Next
    End Sub

    ''' <summary>
    ''' The hover handlers below highlight, in gold, the text box the button acts on, and restore
    ''' its colour when the pointer leaves.
    ''' </summary>
    Private Sub Button37_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button37.MouseHover
        TextBox2.BackColor = System.Drawing.Color.Gold
    End Sub

    Private Sub Button37_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button37.MouseLeave
        TextBox2.BackColor = System.Drawing.Color.FromName("InactiveCaptionText")
    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        Dim channelNum As String = "0"

        channelNum = TextBox2.Text

        ' Left-pads the channel to three digits: "7" becomes "007" and "42" becomes "042". An
        ' empty box or one with three or more characters is left as it is.
        If channelNum.Length = 1 Then channelNum = "00" + channelNum
        If channelNum.Length = 2 Then channelNum = "0" + channelNum

        TextBox2.Text = channelNum

        If (SerialPort1.IsOpen = True) Then
            ' Sends "MA" plus the padded channel and a carriage return, and sets mode to "01" only
            ' when the port is open.
            SerialPort1.Write("MA" + TextBox2.Text + vbCr)
            mode = "01"
        Else
            MsgBox("Serial Port not Opened")
        End If
        TextBox5.Text = ""
        ' Clears the reply display and the buffer before any answer arrives.
        tempString = ""
    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        FixFormat()
    End Sub

    Private Sub Button38_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button38.MouseHover
        TextBox4.BackColor = System.Drawing.Color.Gold
    End Sub

    Private Sub Button38_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button38.MouseLeave
        TextBox4.BackColor = System.Drawing.Color.FromName("InactiveCaptionText")
    End Sub

    Private Sub Button31_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button31.MouseHover
        TextBox4.BackColor = System.Drawing.Color.Gold
    End Sub

    Private Sub Button31_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button31.MouseLeave
        TextBox4.BackColor = System.Drawing.Color.FromName("InactiveCaptionText")
    End Sub

    Private Sub Button32_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button32.MouseHover
        TextBox4.BackColor = System.Drawing.Color.Gold
    End Sub

    Private Sub Button32_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button32.MouseLeave
        TextBox4.BackColor = System.Drawing.Color.FromName("InactiveCaptionText")
    End Sub

    Private Sub Button39_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button39.MouseHover
        TextBox4.BackColor = System.Drawing.Color.Gold
    End Sub

    Private Sub Button39_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button39.MouseLeave
        TextBox4.BackColor = System.Drawing.Color.FromName("InactiveCaptionText")
    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        ''this module will simply look through the listing of channels and then
        'show how many times a frequency is displayed.


        Dim linenumb As Integer = 0
        Dim linecoun As Integer = 0
        Dim matchresults As Integer = 0
        ' A Visual Basic array bound gives one more slot than there are lines; unused slots stay
        ' Nothing and are dropped further down.
        Dim workResult() As String = New String(TextBox4.Lines.Length) {}

        Dim testResult As Boolean = False


        '/////////////START OF SORTING///////////////////////////////////////////////////////////////////////////////////////////
        Dim linecountF As Integer = 0
        Dim linenumbF As Integer = 0
        Dim emptycount As Integer = 0

        linecountF = TextBox4.Lines.Length
        linenumbF = linecountF
        Dim channelsF(linecountF) As String
        channelsF = TextBox4.Lines

        Dim ts As Integer
        For linecoun = 0 To (linecountF - 1)
            ts = 0
            matchresults = 0
            testResult = False
            For linenumb = 0 To (linenumbF - 1)
                ' Compares only the first 11 characters of the two lines, so lines that agree up
                ' to there count as the same entry.
                ts = String.Compare(channelsF(linecoun), 0, channelsF(linenumb), 0, 11)

                ' Empty lines are never counted, which includes duplicates already blanked by an
                ' earlier outer pass.
                If ts = 0 And channelsF(linenumb) > "" Then
                    matchresults = matchresults + 1
                    If linecoun = linenumb Then
                        testResult = True
                    Else
                        ' Blanks every later duplicate, so when the outer loop reaches it, it
                        ' neither matches itself nor adds another output line.
                        channelsF(linenumb) = ""
                    End If
                End If
            Next
            ' Only a line that is still non-empty matches itself, so each group of duplicates
            ' yields one output line, at its first position.
            If testResult = True Then
                workResult(linecoun) = (channelsF(linecoun) & "  " & CStr(matchresults))
                testResult = False
            End If
        Next
        ' Removes the slots that were never set, leaving only the counted lines, in their original
        ' order.
        workResult = Array.FindAll(workResult, Function(result) result IsNot Nothing)
        TextBox4.Lines = workResult
        channelsF = Nothing
        '/////////////END OF SORTING///////////////////////////////////////////////////////////////////////////////////////////
        Dim zlinecount As Integer = 0
        Dim znum As Integer = 0
        Dim sortedLines(0) As String

        ' Second stage: copies the non-empty lines, counts the empty ones, then trims and sorts.
        ReDim Preserve sortedLines(TextBox4.Lines.Length - 1)
        For znum = 0 To (TextBox4.Lines.Length - 1)
            If Not String.IsNullOrEmpty(TextBox4.Lines(znum)) Then
                sortedLines(zlinecount) = TextBox4.Lines(znum)
                zlinecount = zlinecount + 1
            Else
                emptycount = emptycount + 1
            End If
        Next
        ' Cuts off the unused tail left by skipped empty lines; with no lines at all the array
        ' ends up empty.
        ReDim Preserve sortedLines(sortedLines.Length - emptycount - 1)
        ' The default string comparison is culture-sensitive, so the order can differ from a plain
        ' character-code order.
        Array.Sort(sortedLines)
        TextBox4.Lines = sortedLines

    End Sub

    ''' <summary>
    ''' Rewrites each TextBox4 line into a fixed shape and drops lines that don't fit. Kept lines
    ''' are packed to the front in their original order, and chanCount is reset so a following
    ''' Timer3 upload starts at the first line.
    ''' </summary>
    Private Sub FixFormat()
        Dim temppos As Integer = 0
        Dim line As Integer = 0
        Dim templength As Integer = 0
        Dim n As Integer = 0
        Dim tp As Integer = 0
        Dim linecount As Integer = 0
        Dim cnumber As String = ""

        Dim tempchannel() As String

        linecount = TextBox4.Lines.Length
        ReDim tempchannel(linecount)
        cnumber = ""
        tp = 0
        n = 0
        For line = 0 To linecount - 1
            cnumber = TextBox4.Lines(line)
            ' Removes spaces one at a time from the left; a line that starts with a space stops at
            ' once and keeps all of its spaces.
            While cnumber.Contains(" ") = True
                temppos = cnumber.IndexOf(" ")
                If temppos = 0 Then Exit While
                cnumber = cnumber.Remove(temppos, 1)
            End While
            ' Example: "C001  F12345678 x" loses its spaces to give "C001F12345678x", is cut to 13
            ' characters as "C001F12345678", and becomes "C001 F12345678" after a space is
            ' inserted at index 4.
            If cnumber.Length >= 13 Then
                templength = cnumber.Length
                cnumber = cnumber.Remove(13, templength - 13)
                cnumber = cnumber.Insert(4, " ")
            End If
            tp = cnumber.LastIndexOfAny(TextBox4.Lines(line))
            ' Drops empty lines and lines containing "F00000000".
            If cnumber = "" Or cnumber.Contains("F00000000") Or tp > 13 Then
                tempchannel(line) = ""
            Else
                ' n counts kept lines, so kept text always lands at or before the current line
                ' index, and no kept entry is overwritten.
                tempchannel(n) = cnumber
                n = n + 1
            End If
        Next
        ' With n = 0 this gives an empty array, which clears TextBox4.
        ReDim Preserve tempchannel(n - 1)
        TextBox4.Lines = tempchannel

        chanCount = 0
    End Sub


#Region "ComboBox3.SelectedIndexChanged"


    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' The text is converted to an integer implicitly, so the combo box must hold a numeric
        ' baud rate or the assignment throws.
        SerialPort1.BaudRate = ComboBox3.Text
    End Sub
#End Region 'ComboBox3.SelectedIndexChanged


    ''' <summary>
    ''' Colours the activity light only while the port is open; with the port closed, the last
    ''' colour stays.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If (SerialPort1.IsOpen = True) Then
            If SerialPort1.BytesToRead > 0 Or TextBox5.Text.Contains("C") Then
                PictureBox1.BackColor = System.Drawing.Color.LimeGreen 'loading comp
            ElseIf SerialPort1.BytesToRead > 0 Or TextBox5.Text.Contains("ID S") Then
                PictureBox1.BackColor = System.Drawing.Color.Red 'idle / transmiting
            Else
                PictureBox1.BackColor = System.Drawing.Color.DarkGreen
            End If
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' The port name can only be changed while the port is closed; otherwise the selection is
        ' ignored apart from the message.
        If (SerialPort1.IsOpen = True) Then
            MsgBox("Can't change port number after port has been opened. Disconnect then make your port change.", MsgBoxStyle.Information, "Serial Port Reminder.. :-)")
        Else
            SerialPort1.PortName = ComboBox2.Text
        End If
    End Sub


#End Region 'File Menu - Functions and Routines

End Class
