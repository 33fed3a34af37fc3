Imports System.Reflection

' Under Mono, dialogs and message boxes are modal forms listed in Application.OpenForms: a timer,
' started before the click, answers them.
Friend Module Modals

    ''' <summary>
    ''' Runs act, answering each modal form that it opens with the next of answers; one beyond them
    ''' is closed. Returns the text of each message box that opened.
    ''' </summary>
    Function Answering(act As Action, ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim shown As New List(Of String), pending As New Queue(Of Action(Of Form))(answers)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim modal As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                If modal Is Nothing Then Exit Sub
                Dim text = modal.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If text IsNot Nothing Then shown.Add(CStr(text.GetValue(modal)))
                If pending.Count > 0 Then pending.Dequeue()(modal) Else modal.Close()
            End Sub
        timer.Start()
        Try
            act()
        Finally
            timer.Dispose()
        End Try
        Return shown
    End Function

    ''' <summary>An answer that clicks the modal form's button of that text.</summary>
    Function Click(button As String) As Action(Of Form)
        Return Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
    End Function
End Module
