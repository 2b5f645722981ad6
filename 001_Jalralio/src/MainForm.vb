Public Class MainForm


    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim mystring(0) As String
        Dim prefix As String
        Dim x = 0
        prefix = "0"
        Dim cleanstring(0) As String
        Dim suffix As Integer = 0
        Dim newstring = "0"
        prefix = TextBox4.Text
        ' Pads the start channel typed in TextBox4 to three digits, so "7" becomes "007", and
        ' writes it back to the box.
        If prefix.Length = 0 Then prefix = "000" & prefix
        If prefix.Length = 1 Then prefix = "00" & prefix
        If prefix.Length = 2 Then prefix = "0" & prefix
        TextBox4.Text = prefix
        Array.Resize(mystring, TextBox1.Lines.Length)
        Array.Resize(cleanstring, TextBox1.Lines.Length)
        ' Each non-blank line becomes "C<channel> F<frequency>". The channel goes up by one only
        ' on non-blank lines. Blank lines stay Nothing, which String.Join writes as empty lines.
        For x = 0 To TextBox1.Lines.Length - 1
            ' Re-pads the channel after each increment, so 9 + 1 = "10" becomes "010".
            If prefix.Length = 0 Then prefix = "000" & prefix
            If prefix.Length = 1 Then prefix = "00" & prefix
            If prefix.Length = 2 Then prefix = "0" & prefix
            If TextBox1.Lines(x) = "" Then
            Else
                ' A channel past 999 stops the run and leaves the list as typed.
                If prefix.Length > 3 Then
                    MsgBox("The Radio Shack PRO-2052 has 0 to 999 channels")
                    Exit Sub
                End If
                mystring(x) = "C" & prefix & " F" & (TextBox1.Lines(x))       'create channel plus original frequency number
                ' Skips the six fixed characters "C", three digits and " F" to get back the raw
                ' line text.
                newstring = mystring(x).Substring(6, (mystring(x).Length) - 6) 'get only frequency number
                cleanstring(x) = newstring
                ' A frequency with a decimal point becomes eight digits: three before the point
                ' and five after. For example, "146.52" has its point at index 3, giving "14652",
                ' then "014652", then "01465200". A line without a point is kept as typed.
                If cleanstring(x).Contains(".") Then
                    suffix = cleanstring(x).IndexOf(".")
                    newstring = cleanstring(x).Remove(cleanstring(x).IndexOf("."), 1)
                    ' A lone "." leaves nothing, so it becomes eight zeros.
                    If newstring.Length = 0 Then newstring = "00000000" & newstring
                    If suffix = 1 Then newstring = "000" & newstring
                    If suffix = 2 Then newstring = "00" & newstring
                    If suffix = 3 Then newstring = "0" & newstring
                    If newstring.Length = 5 Then newstring = newstring & "000"
                    If newstring.Length = 6 Then newstring = newstring & "00"
                    If newstring.Length = 7 Then newstring = newstring & "0"
                    ' Extra digits are cut off, so "1234.56789" becomes "12345678".
                    If newstring.Length > 8 Then newstring = newstring.Remove((8), newstring.Length - 8)
                    cleanstring(x) = newstring
                End If
                mystring(x) = "C" & prefix & " F" & cleanstring(x)
                ' After 999, the channel becomes "1000". The length check stops at the next
                ' non-blank line.
                suffix = CInt(prefix) + 1
                prefix = CStr(suffix)
            End If
        Next
        TextBox1.Text = String.Join(vbCrLf, mystring)

    End Sub


    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        ' The pattern matches if any character is not a digit. Resetting to "000" fires this
        ' handler again, but "000" passes both checks.
        If TextBox4.Text Like "*[!0-9]*" Then
            MsgBox("Characters?")
            TextBox4.Text = "000"
        End If
        If TextBox4.Text.Length > 3 Then
            MsgBox("The Radio Shack PRO-2052 has 0 to 999 channels")
            TextBox4.Text = "000"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim x, y As Integer
        Dim prefix As String = "0"
        Dim mystring(50) As String
        x = 0
        ' Each line that contains a space is split at its spaces, and the pieces replace the whole
        ' box text.
        For y = 0 To TextBox1.Lines.Length - 1
            If TextBox1.Lines(y).Contains(" ") Then
                mystring = TextBox1.Lines(y).Split(New Char() {" "c})
            End If
            settext(mystring, 0)
        Next

    End Sub
    Private Sub settext(ByVal mystring() As String, ByVal mycnt As Integer)
        TextBox1.Lines = mystring
    End Sub
End Class
