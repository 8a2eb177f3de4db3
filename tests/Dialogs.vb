''' <summary>
''' Answers the modal windows a job opens, in order, from a WinForms timer on the UI thread: each
''' step waits until the window on top is of its kind. The texts of message boxes are kept, and one
''' that no step expects is closed, so that Messages shows it.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Private ReadOnly steps As New Queue(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))
    Private WithEvents Ticker As New Timer With {.Interval = 50, .Enabled = True}
    Friend ReadOnly Messages As New List(Of String)
    Private failure As Exception
    ' Mono's message box and file dialog keep what the steps read and press in private fields.
    Private Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    Private Shared Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    ''' <summary>Answers the next message box with the given button.</summary>
    Friend Function Answer(ByVal result As DialogResult) As Dialogs
        steps.Enqueue(Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))(AddressOf IsMessageBox, Sub(f) Close(f, result)))
        Return Me
    End Function

    ''' <summary>Acts on the next window of type T.</summary>
    Friend Function [On](Of T As Form)(ByVal action As Action(Of T)) As Dialogs
        steps.Enqueue(Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) action(CType(f, T))))
        Return Me
    End Function

    ''' <summary>
    ''' Answers the next file dialog as a user does: types the name (the proposed one where none is
    ''' given) in the working folder, and presses Save or Open. Mono's file dialog is a window of
    ''' its own behind the FileDialog component.
    ''' </summary>
    Friend Function File(ByVal dialog As Func(Of FileDialog), Optional ByVal name As String = Nothing) As Dialogs
        steps.Enqueue(Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f.GetType().Name = "DialogForm",
            Sub(f)
                ' Mono's dialog opens in the folder used last, so the name is made full in the working folder.
                Dim box As ComboBox = CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(dialog()), ComboBox)
                box.Text = IO.Path.GetFullPath(If(name, box.Text))
                CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(dialog()), Button).PerformClick()
            End Sub))
        Return Me
    End Function

    Friend ReadOnly Property Pending As Integer
        Get
            Return steps.Count
        End Get
    End Property

    Private Sub Close(ByVal box As Form, ByVal result As DialogResult)
        Messages.Add(CStr(box.GetType().GetField("msgbox_text", Hidden).GetValue(box)))
        box.DialogResult = result
    End Sub

    Private Sub Run(ByVal action As Action(Of Form), ByVal top As Form)
        Try
            action(top)
        Catch ex As Exception
            ' A failed step ends every modal window, and Dispose reports it.
            failure = ex
            steps.Clear()
            For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(w) w.Modal).ToList()
                f.DialogResult = DialogResult.Cancel
            Next
        End Try
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
        If top Is Nothing Then Return
        If steps.Count > 0 AndAlso steps.Peek().Item1.Invoke(top) Then
            ' Run from the message loop, not from the tick: Mono fires no tick while one is running,
            ' and a step may open another modal window.
            Dim action As Action(Of Form) = steps.Dequeue().Item2
            top.BeginInvoke(New Action(Sub() Run(action, top)))
        ElseIf steps.Count = 0 AndAlso IsMessageBox(top) AndAlso top.DialogResult = DialogResult.None Then
            Close(top, DialogResult.Cancel)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

End Class
