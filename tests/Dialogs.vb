Imports System.Reflection
Imports System.Windows.Forms

' The forms of all tests share one display and one drawing library: the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's message boxes, as a user would press OK, and keeps their texts. Mono shows a
''' MsgBox as a form of its own, so a timer on the test's thread finds it while the box waits.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Friend ReadOnly Texts As New List(Of String)
    Private WithEvents Watch As New Timer With {.Interval = 100, .Enabled = True}

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim text = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If text IsNot Nothing Then
                Texts.Add(CStr(text.GetValue(box)))
                box.Close()
            End If
        Next
    End Sub

    ''' <summary>Pumps the test thread's messages until the condition holds or the time runs out.</summary>
    Friend Shared Function Until(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim deadline = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>Pumps once more, so that the windows of a form disposed before leave the display.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Dispose()
        Application.DoEvents()
    End Sub
End Class
