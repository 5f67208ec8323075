Option Compare Text
''' <summary>
''' Answers the dialogs that the code under test opens (message boxes, forms shown with
''' ShowDialog): a timer on the test's own thread runs inside the dialog's loop, records the
''' dialog's text and closes it with the given answer.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Closer As New Timer With {.Interval = 50}
    Private ReadOnly Before As New List(Of Form)
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>Runs first on a dialog that opens (e.g. to fill its fields), before it is answered.</summary>
    Public Fill As Action(Of Form)

    Public Sub New()
        For Each F As Form In Application.OpenForms
            Before.Add(F)
        Next
        AddHandler Closer.Tick, AddressOf Close_New
        Closer.Start()
    End Sub

    Private Sub Close_New(ByVal sender As Object, ByVal e As EventArgs)
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Before.Contains(F) OrElse Not F.Visible OrElse Not F.Modal Then Continue For
            ' Mono's message box paints its text itself and keeps it in a field.
            Dim Message = F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Seen.Add(F.Text & ": " & If(Message IsNot Nothing, Message.GetValue(F), String.Join(" ", F.Controls.Cast(Of Control).Select(Function(c) c.Text))))
            If Fill IsNot Nothing Then Fill(F)
            F.DialogResult = Answer
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Closer.Stop()
        Closer.Dispose()
    End Sub
End Class
