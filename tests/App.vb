Imports System.Reflection
Imports System.Threading

' Starts the program as it starts itself, on a thread of its own, and answers its dialogs
' from a timer on that thread as a user would.
Friend Module App
    ' The texts of the message boxes shown during the last run.
    Friend ReadOnly Messages As New List(Of String)
    ' What the next dialogs get; a dialog with none left is closed unanswered.
    Friend ReadOnly Replies As New Queue(Of Action(Of Form))

    Friend ReadOnly Property Main As frmmain
        Get
            Return VisualRandomizer.My.MyProject.Forms.frmmain
        End Get
    End Property

    Friend ReadOnly Property Settings As frmsettings
        Get
            Return VisualRandomizer.My.MyProject.Forms.frmsettings
        End Get
    End Property

    Friend ReadOnly Property Winner As frmwinner
        Get
            Return VisualRandomizer.My.MyProject.Forms.frmwinner
        End Get
    End Property

    Friend Function FilePath(name As String) As String
        Return IO.Path.Combine(Application.StartupPath, name)
    End Function

    ' Writes Names.txt with these names (Nothing: the file stays as it is), runs the program,
    ' and calls body once the main window is up; the main window is closed after it.
    Friend Sub Run(names As String(), body As Action)
        If names IsNot Nothing Then IO.File.WriteAllLines(FilePath("Names.txt"), New String() {"Names:"}.Concat(names))
        Module1.dt = New DataTable
        Module1.dts = New DataTable
        Messages.Clear()
        Replies.Clear()
        Dim failure As Exception = Nothing
        Dim thread As New Thread(
            Sub()
                Dim start As New Windows.Forms.Timer With {.Interval = 50}
                Dim dialogs As New Windows.Forms.Timer With {.Interval = 50}
                AddHandler start.Tick,
                    Sub()
                        start.Stop()
                        Try
                            body()
                        Catch ex As Exception
                            failure = ex
                        End Try
                        dialogs.Stop()
                        Main.Close()
                    End Sub
                AddHandler dialogs.Tick, AddressOf Answer
                start.Start()
                dialogs.Start()
                VisualRandomizer.My.MyProject.Application.Run(New String() {})
            End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        If Not thread.Join(60000) Then Throw New TimeoutException("The program did not close.")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private shown As Form
    Private waited As Integer

    Private Sub Answer(sender As Object, e As EventArgs)
        Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
        ' A dialog is answered after half a second, as a user would: Mono's file dialog
        ' deadlocks when it closes while it is still making thumbnails.
        If dialog IsNot shown Then waited = 0
        shown = dialog
        waited += 1
        If dialog Is Nothing Or waited < 10 Then Exit Sub
        Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If text IsNot Nothing Then Messages.Add(text.GetValue(dialog))
        If Replies.Count = 0 Then
            dialog.Close()
            Exit Sub
        End If
        Try
            Replies.Dequeue()(dialog)
        Catch ex As Exception
            ' A reply that does not fit this dialog: it is closed unanswered.
            Messages.Add(dialog.Text & ": " & ex.Message)
            dialog.Close()
        End Try
    End Sub

    Friend Sub Press(dialog As Form, button As String)
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
    End Sub

    ' A message box's reply: the button with this text.
    Friend Sub Reply(button As String)
        Replies.Enqueue(Sub(f) Press(f, button))
    End Sub

    ' A file dialog's reply: the file name typed, then Open or Save.
    Friend Sub ReplyFile(path As String)
        Replies.Enqueue(
            Sub(f)
                f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
            End Sub)
    End Sub

    ' Raises a control's protected event method, such as OnMouseMove.
    Friend Sub Raise(target As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    Friend Function Names() As String()
        Return Main.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(0).Value} {r.Cells(1).Value}").ToArray()
    End Function
End Module
