Imports System.Reflection

''' <summary>
''' Answers the modal windows the program opens while a test drives it. Each message box is
''' read and closed; each other modal window takes the next queued answer, or is cancelled.
''' </summary>
Friend Class Modal
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private WithEvents Clock As New Timer With {.Interval = 100}

    Public Sub New(ByVal ParamArray answers() As Action(Of Form))
        For Each answer In answers
            Me.Answers.Enqueue(answer)
        Next
        Clock.Start()
    End Sub

    ''' <summary>
    ''' Types the path into a save or open dialog and accepts it.
    ''' </summary>
    Public Shared Function FileName(ByVal path As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
               End Sub
    End Function

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each window In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso Handled.Add(f)).ToList()
            Dim text = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(text.GetValue(window))
                window.Close()
            ElseIf Answers.Count > 0 Then
                Answers.Dequeue()(window)
            Else
                window.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
    End Sub
End Class
