''' <summary>
''' Answers the modal dialogs that open while a test runs, one button a dialog, in the order given,
''' as a user would click them. Unanswered keeps the buttons that no dialog asked for.
''' </summary>
Public Class DialogAnswers
    Implements IDisposable

    Public ReadOnly Unanswered As New Queue(Of String)
    Private ReadOnly ticker As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray buttonTexts() As String)
        For Each text As String In buttonTexts
            Unanswered.Enqueue(text)
        Next
        AddHandler ticker.Tick, AddressOf Answer
        ticker.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        If Unanswered.Count = 0 Then Exit Sub
        For Each dialog As Form In Application.OpenForms
            If dialog.Modal AndAlso dialog.Visible Then
                Dim button As Button = FindButton(dialog, Unanswered.Peek())
                If button IsNot Nothing Then
                    Unanswered.Dequeue()
                    button.PerformClick()
                End If
                Exit Sub
            End If
        Next
    End Sub

    Private Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each child As Control In parent.Controls
            If TypeOf child Is Button AndAlso child.Text = text Then Return CType(child, Button)
            Dim inner As Button = FindButton(child, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class
