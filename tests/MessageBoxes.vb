' Answers the modal message boxes that Form1 shows while a test runs: a timer finds the box among
' the open forms, keeps its text and closes it with the answer given.
Public Class MessageBoxes
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Public Answer As DialogResult
    Private WithEvents ticker As New Timer With {.Interval = 50, .Enabled = True}

    Public Sub New(answer As DialogResult)
        Me.Answer = answer
    End Sub

    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If box.Modal Then
                Shown.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                box.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class
