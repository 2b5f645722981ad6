Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the forms as a user would: pumps their message loop and answers their modal boxes.
''' </summary>
Module Ui

    Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim waited As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            If waited.Elapsed.TotalSeconds > seconds Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ' Pumps the message loop for a second, so that the answers to earlier commands are in.
    Sub Settle()
        WaitFor(Function() False, 1)
    End Sub

    ''' <summary>
    ''' Runs the action and answers each modal box or file dialog it opens. Returns the text of each
    ''' box, or the title of each dialog.
    ''' </summary>
    Function Boxes(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim seen As New List(Of String)
        Dim answered As New List(Of Form)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If box.Modal AndAlso Not answered.Contains(box) Then
                        answered.Add(box)
                        Dim message As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        seen.Add(If(message Is Nothing, box.Text, CStr(message.GetValue(box))))
                        If answer = DialogResult.OK AndAlso box.AcceptButton IsNot Nothing Then
                            ' A file dialog takes OK only from its own button, which can open a box
                            ' of its own, so the click comes after this tick.
                            Dim accept As IButtonControl = box.AcceptButton
                            box.BeginInvoke(Sub() accept.PerformClick())
                        Else
                            box.DialogResult = answer
                        End If
                    End If
                Next
            End Sub
        timer.Start()
        action()
        timer.Stop()
        Return seen
    End Function
End Module
