Imports Jalralio

Public Class JalralioTests

    <Fact>
    Public Sub J1_MainFormShowsWithItsIcon()
        Using form As New MainForm()
            form.Show()
            Assert.True(form.Visible)
            ' Expects the icon that the form carries to be the 16-pixel size.
            Assert.Equal(16, form.Icon.Width)
        End Using
    End Sub

    <Fact>
    Public Sub J2_FixChannelsNumbersEachFrequencyLine()
        Using form As New MainForm()
            form.Show()
            form.TextBox4.Text = "1"
            form.TextBox1.Text = String.Join(vbCrLf, {"345.25", "", "162.4", "46.5", ""})
            form.Button3.PerformClick()
            ' Each non-blank line gets the next channel, counting from the start in TextBox4, and
            ' its frequency times 10000 in eight digits, so 345.25 becomes C001 F03452500. Blank
            ' lines stay blank and take no number, so 162.4 becomes C002.
            Assert.Equal({"C001 F03452500", "", "C002 F01624000", "C003 F00465000", ""}, form.TextBox1.Lines)
        End Using
    End Sub

    <Fact>
    Public Sub J3_StartChannelRejectsLettersAndMoreThanThreeCharacters()
        Using form As New MainForm()
            form.Show()
            ' Each assignment runs the form's check at once, so Boxes has to wrap it to answer the
            ' box. Letters, even after a digit, and a fourth character both reset the field to
            ' 000.
            Assert.Equal({"Characters?"}, Boxes(Sub() form.TextBox4.Text = "a"))
            Assert.Equal("000", form.TextBox4.Text)
            Assert.Equal({"Characters?"}, Boxes(Sub() form.TextBox4.Text = "1a"))
            Assert.Equal("000", form.TextBox4.Text)
            Assert.Equal({"The Radio Shack PRO-2052 has 0 to 999 channels"}, Boxes(Sub() form.TextBox4.Text = "1234"))
            Assert.Equal("000", form.TextBox4.Text)
        End Using
    End Sub
End Class
