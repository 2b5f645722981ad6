Imports System.IO
Imports PRO2052

Public Class Pro2052Tests

    ' Form1 as the program starts it, connected through the radio stand-in.
    Private Function Connected() As Form1
        Dim form As New Form1()
        form.Show()
        form.ComboBox2.Text = "COM1"
        form.Button1.PerformClick()
        ' The radio answers channel 0 as C000F00000000TFDFLF, and the form is expected to show
        ' only its first 14 characters. Settle lets any other answers to the connect commands
        ' arrive before the test goes on.
        Assert.True(WaitFor(Function() form.TextBox5.Text = "C000F00000000T"))
        Settle()
        Return form
    End Function

    ''' <summary>
    ''' Writes one channel through the form's programming button, and the radio keeps the frequency
    ''' as eight digits, so 123.45 is stored as 01234500. The command also restarts the radio's
    ''' quiet time, so no scan traffic comes for 2.5 seconds after it.
    ''' </summary>
    Private Sub Program(ByVal form As Form1, ByVal channel As String, ByVal frequency As String)
        form.TextBox2.Text = channel
        form.TextBox3.Text = frequency
        form.Button28.PerformClick()
        Settle()
    End Sub

    ''' <summary>
    ''' Polls the status box until it holds exactly this text. Ten seconds covers one scan cycle of
    ''' 2.5 s quiet, 1.5 s hold and 1.5 s gap.
    ''' </summary>
    Private Function Shows(ByVal form As Form1, ByVal text As String, Optional ByVal seconds As Integer = 10) As Boolean
        Return WaitFor(Function() form.TextBox5.Text = text, seconds)
    End Function

    <Fact>
    Public Sub P1_StartsDisconnectedAt19200WithThePortNames()
        Using form As New Form1()
            form.Show()
            Assert.Equal("19200", form.ComboBox3.Text)
            Assert.Equal("Disconnected !!", form.TextBox5.Text)
            ' The expected list is named in full from System.IO.Ports, apart from the SerialPort
            ' class that the form uses.
            Assert.Equal(System.IO.Ports.SerialPort.GetPortNames(), form.ComboBox2.Items.Cast(Of String)().ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub P2_ConnectOpensThePortAtTheChosenSpeedOnBankA()
        Using form As Form1 = Connected()
            Assert.True(form.SerialPort1.IsOpen)
            Assert.Equal(19200, form.SerialPort1.BaudRate)
            Assert.Equal("Connected at 19200", form.Label10.Text)
            Assert.True(form.RadioButton1.Checked)
            Assert.Equal({"Port already opened"}, Boxes(Sub() form.Button1.PerformClick()))
            Assert.True(form.SerialPort1.IsOpen)
            ' Another form on COM1 gets one box, because open names are kept in a list shared by
            ' every SerialPort instance, and Open refuses a name already in it.
            Using other As New Form1()
                other.Show()
                other.ComboBox2.Text = "COM1"
                Assert.Single(Boxes(Sub() other.Button1.PerformClick()))
                Assert.False(other.SerialPort1.IsOpen)
            End Using
            ' Closing while connected opens a modal Disconnecting box, so Boxes answers it. The
            ' close also frees COM1 in the shared list for the next test.
            Boxes(Sub() form.Close())
        End Using
    End Sub

    <Fact>
    Public Sub P3_DisconnectClosesThePortAndAReconnectScansBankA()
        Using form As Form1 = Connected()
            ' Selecting RadioButton20 and then clearing bank A means A is not among the selected
            ' banks when the port closes.
            form.RadioButton20.PerformClick()
            form.RadioButton1.PerformClick()
            Settle()
            Assert.Equal({"Disconnecting!"}, Boxes(Sub() form.Button2.PerformClick()))
            Assert.False(form.SerialPort1.IsOpen)
            Assert.False(form.RadioButton1.Checked)
            Assert.Equal("Disconnected !!", form.TextBox5.Text)
            Assert.Equal({"Port already closed"}, Boxes(Sub() form.Button2.PerformClick()))
            form.Button1.PerformClick()
            Assert.True(form.RadioButton1.Checked)
            ' Reconnecting selects bank A again, and the hit on channel 5 proves it, since 5 \ 50
            ' is 0, bank A.
            Program(form, "05", "123.45")
            Assert.True(Shows(form, "C005F01234500T"))
            Boxes(Sub() form.Close())
        End Using
    End Sub

    <Fact>
    Public Sub P4_TypedCommandShowsTheReply()
        Using form As Form1 = Connected()
            ' PM with three digits reads a memory without moving the radio. Channel 999 is
            ' unprogrammed and answers with eight zeros.
            form.ComboBox1.Text = "PM999"
            form.Button3.PerformClick()
            Assert.True(Shows(form, "C999F00000000T"))
            Boxes(Sub() form.Close())
        End Using
    End Sub

    <Fact>
    Public Sub P5_ScanShowsTheHitCutTo14CharactersThenScanning()
        Using form As Form1 = Connected()
            Program(form, "05", "123.45")
            ' After 2.5 s of quiet the scan reaches channel 5, the only programmed one, and the
            ' hit brings that channel's answer to the status box, cut to 14 characters.
            Assert.True(Shows(form, "C005F01234500T"))
            ' Conv is expected while trunking is off, and P6 expects Trnk once it is on.
            Assert.Equal("Conv", form.ToolStripStatusLabel3.Text)
            Assert.Equal("", form.ToolStripStatusLabel1.Text & form.ToolStripStatusLabel2.Text)
            ' The end of traffic comes 1.5 s after the hit and turns the status back to Scanning,
            ' with the marquee running.
            Assert.True(Shows(form, "Scanning"))
            Assert.Equal(50, form.ToolStripProgressBar1.MarqueeAnimationSpeed)
            Boxes(Sub() form.Close())
        End Using
    End Sub

    <Fact>
    Public Sub P6_KeysAreAnsweredAndTrunkAsksForTheId()
        Using form As Form1 = Connected()
            ' Clearing the box first makes each wait see a fresh answer rather than the one left
            ' by Connected.
            form.TextBox5.Text = ""
            form.Button4.PerformClick()
            Assert.True(Shows(form, "C000F00000000T"))
            form.TextBox5.Text = ""
            form.Button17.PerformClick()
            Assert.True(Shows(form, "C000F00000000T"))
            form.Button26.PerformClick()
            Assert.Equal("Trunking", form.Label1.Text)
            ' The label is set by the click itself, but Trnk appears only after a wait, so WaitFor
            ' is used for it.
            Assert.True(WaitFor(Function() form.ToolStripStatusLabel3.Text = "Trnk"))
            ' With trunking on, IC is answered as IC plus the last six digits of the current
            ' channel's memory. Channel 0 is unprogrammed, so the answer is six zeros.
            form.TextBox5.Text = "ID S 000000"
            form.Button23.PerformClick()
            Assert.True(Shows(form, "IC 000000"))
            Boxes(Sub() form.Close())
        End Using
    End Sub

    <Fact>
    Public Sub P7_BanksAddAndRemoveButTheLastStays()
        Using form As Form1 = Connected()
            Program(form, "05", "123.45")
            ' Channel 960 lies in bank T, since 960 \ 50 is 19 and the banks run from A at 0.
            Program(form, "960", "46.5")
            form.RadioButton20.PerformClick()
            form.RadioButton2.PerformClick()
            Assert.True(form.RadioButton1.Checked And form.RadioButton2.Checked And form.RadioButton20.Checked)
            form.RadioButton1.PerformClick()
            form.RadioButton2.PerformClick()
            Assert.False(form.RadioButton1.Checked Or form.RadioButton2.Checked)
            ' Bank T is the only bank left after A and B are cleared, so clicking it leaves it
            ' selected.
            form.RadioButton20.PerformClick()
            form.RadioButton2.PerformClick()
            ' With banks B and T, the scan skips channel 5 in bank A and shows 960, whose 46.5 is
            ' stored as 00465000.
            Assert.True(Shows(form, "C960F00465000T"))
            Boxes(Sub() form.Close())
        End Using
    End Sub

    <Fact>
    Public Sub P8_P9_ProgramAChannelThenGoToIt()
        Using form As Form1 = Connected()
            Program(form, "12", "123.45")
            Program(form, "13", "46.5")
            form.Button17.PerformClick()
            Settle()
            form.TextBox2.Text = "12"
            ' The go-to button pads the channel to three digits. An MA command with that number
            ' moves the radio there and stops its scan, so the answer shown is channel 12 and not
            ' a hit.
            form.Button37.PerformClick()
            Assert.Equal("012", form.TextBox2.Text)
            Assert.True(Shows(form, "C012F01234500T"))
            Settle()
            ' PM013 reads channel 13's memory without moving the radio, unlike MA.
            form.ComboBox1.Text = "PM013"
            form.Button3.PerformClick()
            Assert.True(Shows(form, "C013F00465000T"))
            Boxes(Sub() form.Close())
        End Using
    End Sub

    <Fact>
    Public Sub P10_P11_SendAListThenReadItBack()
        Using form As Form1 = Connected()
            ' A line that does not fit the channel format is replaced by skipped instead of being
            ' sent, and Button36 stays visible while the list is written.
            form.TextBox4.Lines = {"C001 F03452500", "bad line", "C002 F01624000"}
            form.Button29.PerformClick()
            Assert.True(form.Button36.Visible)
            Assert.True(WaitFor(Function() Not form.Button36.Visible, 15))
            Assert.Equal({"C001 F03452500", "skipped", "C002 F01624000"}, form.TextBox4.Lines)
            form.TextBox1.Text = "1"
            form.TextBox6.Text = "2"
            form.Button33.PerformClick()
            Assert.True(WaitFor(Function() Not form.Button35.Visible, 15))
            ' Reading channels 1 to 2 leaves an empty first line before the answers, each cut to
            ' 14 characters.
            Assert.Equal({"", "C001F03452500T", "C002F01624000T"}, form.TextBox4.Lines)
            form.TextBox1.Text = "3"
            ' With start 3 and end 2 the warning appears, and the read that follows is expected to
            ' cover channels 0 to 2.
            Assert.Equal({"starting channel must be less than ending channel"}, Boxes(Sub() form.Button33.PerformClick()))
            Assert.True(WaitFor(Function() Not form.Button35.Visible, 15))
            Assert.Equal({"", "C000F00000000T", "C001F03452500T", "C002F01624000T"}, form.TextBox4.Lines)
            Boxes(Sub() form.Close())
        End Using
    End Sub

    <Fact>
    Public Sub P10_P11_WithoutAPortOrAListOnlyWarn()
        Using form As New Form1()
            form.Show()
            form.TextBox1.Text = "5"
            form.TextBox6.Text = "3"
            ' With start above end and no port open, one click shows both warnings, in this order.
            Assert.Equal({"starting channel must be less than ending channel", "Serial Port not Opened"}, Boxes(Sub() form.Button33.PerformClick()))
            form.TextBox4.Text = ""
            Assert.Equal({"No Data to download"}, Boxes(Sub() form.Button29.PerformClick()))
            Assert.Equal({"Serial Port not Opened"}, Boxes(Sub() form.Button14.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub P12_FixFormatNormalisesAndDropsEmptyChannels()
        Using form As New Form1()
            form.Show()
            form.TextBox4.Lines = {"C001F03452500T", "", "C002 F00000000", "C003  F01624000T   12:00:00"}
            form.Button38.PerformClick()
            ' Fix keeps the channel and frequency with one space between them. It drops blank
            ' lines, the trailing T and the time, and drops channel 2, whose frequency is all
            ' zeros.
            Assert.Equal({"C001 F03452500", "C003 F01624000"}, form.TextBox4.Lines)
        End Using
    End Sub

    <Fact>
    Public Sub P13_CountCollapsesRepeatsAndSorts()
        Using form As New Form1()
            form.Show()
            form.TextBox4.Lines = {"C002 F01624000", "C002 F01624000T   12:00:00", "C002 F01624000", "C002 F01624000", "C001 F03452500"}
            form.Button39.PerformClick()
            ' Count treats lines with the same channel and frequency as one, whatever follows
            ' them. It appends the number of times seen after two spaces and sorts by channel, so
            ' the four C002 lines become C002 F01624000  4.
            Assert.Equal({"C001 F03452500  1", "C002 F01624000  4"}, form.TextBox4.Lines)
        End Using
    End Sub

    <Fact>
    Public Sub P14_EachHitIsLoggedOnce()
        Using form As Form1 = Connected()
            Program(form, "05", "123.45")
            Assert.True(Shows(form, "Scanning"))
            form.TextBox4.Text = ""
            ' Logging is enabled only after the first Scanning, so exactly one hit line, from the
            ' next pass over channel 5, is expected.
            form.Button30.PerformClick()
            Assert.Equal("Log Disable", form.Button30.Text)
            Assert.True(Shows(form, "C005F01234500T"))
            Assert.True(Shows(form, "Scanning"))
            ' A logged hit has two spaces before F and three before the time, and ends with a line
            ' break.
            Assert.Matches("^C005  F01234500T   [0-9:]+\r\n$", form.TextBox4.Text)
            form.Button26.PerformClick()
            ' With trunking on, a hit arrives as ID S plus the last six digits of the memory,
            ' 234500 for 01234500, and that line is logged too.
            Assert.True(WaitFor(Function() form.TextBox4.Text.Contains("ID S 234500   ")))
            Boxes(Sub() form.Close())
        End Using
    End Sub

    <Fact>
    Public Sub P15_ClearEmptiesTheListOnlyOnYes()
        Using form As New Form1()
            form.Show()
            form.TextBox4.Text = "C001 F03452500"
            ' Boxes answers the confirmation with No here, so the list stays, and the second call
            ' answers Yes.
            Assert.Equal({"Clear text box, are you sure?"}, Boxes(Sub() form.Button31.PerformClick(), DialogResult.No))
            Assert.Equal("C001 F03452500", form.TextBox4.Text)
            Boxes(Sub() form.Button31.PerformClick(), DialogResult.Yes)
            Assert.Equal("", form.TextBox4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub P16_P17_SaveThenOpenTheList()
        Dim path As String = IO.Path.GetTempFileName()
        Using form As New Form1()
            form.Show()
            form.TextBox4.Text = ""
            Assert.Equal({"No data to save!"}, Boxes(Sub() form.Button32.PerformClick()))
            form.TextBox4.Text = "C001 F03452500"
            ' With the file name already set, Boxes accepts the save dialog through its own OK
            ' button. A later Cancel leaves the file as it was.
            form.SaveFileDialog1.FileName = path
            Boxes(Sub() form.Button32.PerformClick())
            Assert.Equal("C001 F03452500", File.ReadAllText(path))
            form.TextBox4.Text = "C003 F00465000"
            Boxes(Sub() form.Button32.PerformClick(), DialogResult.Cancel)
            Assert.Equal("C001 F03452500", File.ReadAllText(path))
            File.WriteAllText(path, "C002 F01624000")
            form.OpenFileDialog1.FileName = path
            ' Open replaces the list with the file's contents, while Cancel keeps the list that is
            ' already there.
            Boxes(Sub() form.Button34.PerformClick())
            Assert.Equal("C002 F01624000", form.TextBox4.Text)
            form.TextBox4.Text = "C003 F00465000"
            Boxes(Sub() form.Button34.PerformClick(), DialogResult.Cancel)
            Assert.Equal("C003 F00465000", form.TextBox4.Text)
        End Using
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub P18_PortNameIsKeptWhileOpenAndSpeedFollowsTheList()
        Using form As Form1 = Connected()
            form.ComboBox2.Items.Add("COM2")
            ' Choosing another port name while connected is refused with a box, and the port keeps
            ' COM1, just as the port itself refuses a name change while open.
            Dim seen = Boxes(Sub() form.ComboBox2.SelectedIndex = form.ComboBox2.Items.Count - 1)
            Assert.Equal({"Can't change port number after port has been opened. Disconnect then make your port change."}, seen)
            Assert.Equal("COM1", form.SerialPort1.PortName)
            ' The speed, unlike the name, may change while the port is open, and the new value
            ' goes straight to the port.
            form.ComboBox3.SelectedItem = "9600"
            Assert.Equal(9600, form.SerialPort1.BaudRate)
            Boxes(Sub() form.Close())
        End Using
    End Sub

    <Fact>
    Public Sub P19_ClosingTheWindowClosesThePort()
        Using form As Form1 = Connected()
            ' Closing the window shows the disconnect box and closes the port, which frees COM1
            ' for the next test.
            Assert.Equal({"Disconnecting!"}, Boxes(Sub() form.Close()))
            Assert.False(form.SerialPort1.IsOpen)
        End Using
    End Sub
End Class
