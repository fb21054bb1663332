Imports System.Reflection

''' <summary>
''' Answers the program's modal prompts (MsgBox, InputBox, the file dialog) in turn, from a Windows
''' Forms timer, which ticks inside their modal loops, and keeps the text of each prompt it answered.
''' A prompt with no answer left is cancelled and kept as "unexpected: ...".
''' </summary>
Public NotInheritable Class Prompts
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly answers As Queue(Of String)
    Private WithEvents Timer As New Timer With {.Interval = 50}

    Public Sub New(ParamArray answers As String())
        Me.answers = New Queue(Of String)(answers)
        Timer.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick
        Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing Then Return
        Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim text As String = If(message IsNot Nothing, CStr(message.GetValue(dialog)),
                                String.Join(" ", dialog.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
        If answers.Count = 0 Then
            Shown.Add("unexpected: " & text)
            dialog.DialogResult = DialogResult.Cancel
            Return
        End If
        Shown.Add(text)
        Dim reply = answers.Dequeue()
        Dim buttons = dialog.Controls.OfType(Of Button)().ToList()
        Dim button = buttons.FirstOrDefault(Function(b) b.Text = reply)
        If button Is Nothing Then
            ' An InputBox takes its text in a TextBox, the file dialog in its file name box.
            Dim entry As Control = dialog.Controls.OfType(Of TextBox)().FirstOrDefault()
            If entry Is Nothing Then entry = dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            entry.Text = reply
            button = buttons.First(Function(b) b.Text = "OK" OrElse b.Text = "Open")
        End If
        ' Clicked once this tick is over: a click that opens a prompt of its own needs the timer again.
        dialog.BeginInvoke(New Action(AddressOf button.PerformClick))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
    End Sub
End Class
