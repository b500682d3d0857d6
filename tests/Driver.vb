''' <summary>
''' Writes FMGS.INI and corte.txt into the program's folder under My Documents (the test run's
''' temporary home), opens the real Main_Window on them, and answers the program's dialogs as a
''' user would: each message box with the next queued reply (OK once none is left), and the
''' Open File dialog with OpenPath (cancelled when there is none).
''' </summary>
Public Class Driver
    Implements IDisposable

    Public Shared ReadOnly Folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Aerosoft", "AerosoftAirbusExtended")
    Public ReadOnly Window As New Main_Window
    ''' <summary>Each message box shown, as "caption|text".</summary>
    Public ReadOnly Messages As New List(Of String)
    Public OpenPath As String
    Private replies As Queue(Of DialogResult)
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents answerTimer As New Timer With {.Interval = 30}

    Public Sub New(ini As String, corte As String, Optional openPath As String = Nothing)
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        If ini IsNot Nothing Then File.WriteAllText(Path.Combine(Folder, "FMGS.INI"), ini)
        If corte IsNot Nothing Then File.WriteAllText(Path.Combine(Folder, "corte.txt"), corte)
        Me.OpenPath = openPath
        Run(AddressOf Window.Show)
    End Sub

    Public Shared Function ReadFile(name As String) As String
        Return File.ReadAllText(Path.Combine(Folder, name))
    End Function

    ''' <summary>Does one user action and answers the message boxes it opens, in turn.</summary>
    Public Sub Run(action As Action, ParamArray replyList() As DialogResult)
        replies = New Queue(Of DialogResult)(replyList)
        answerTimer.Start()
        action()
        Application.DoEvents()
        answerTimer.Stop()
    End Sub

    Public Sub Click(item As ToolStripItem, ParamArray replyList() As DialogResult)
        Run(AddressOf item.PerformClick, replyList)
    End Sub

    Public Sub Click(button As Button, ParamArray replyList() As DialogResult)
        Run(AddressOf button.PerformClick, replyList)
    End Sub

    ''' <summary>Presses a key in a control: key down, the typed character for Enter, key up.</summary>
    Public Sub Press(target As Control, key As Keys, ParamArray replyList() As DialogResult)
        Run(Sub()
                Send(target, &H100, key)
                If key = Keys.Enter Then Send(target, &H102, 13)
                Send(target, &H101, key)
            End Sub, replyList)
    End Sub

    ''' <summary>Clicks the left mouse button at a point of a control.</summary>
    Public Sub ClickAt(target As Control, x As Integer, y As Integer)
        Run(Sub()
                Send(target, &H201, 1, y << 16 Or x)
                Send(target, &H202, 0, y << 16 Or x)
            End Sub)
    End Sub

    Private Shared Sub Send(target As Control, msg As Integer, wParam As Integer, Optional lParam As Integer = 0)
        Dim windowProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        windowProc.Invoke(target, {Message.Create(target.Handle, msg, New IntPtr(wParam), New IntPtr(lParam))})
    End Sub

    Private Sub answerTimer_Tick(sender As Object, e As EventArgs) Handles answerTimer.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If dialog Is Window OrElse answered.Contains(dialog) OrElse Not dialog.Visible Then Continue For
            answered.Add(dialog)
            Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(dialog.Text & "|" & CStr(text.GetValue(dialog)))
                dialog.DialogResult = If(replies.Count > 0, replies.Dequeue(), DialogResult.OK)
            Else
                Dim fields As List(Of Control) = AllControls(dialog)
                fields.OfType(Of ComboBox)().ElementAt(1).Text = OpenPath
                fields.OfType(Of Button)().First(Function(b) b.Text = If(OpenPath Is Nothing, "Cancel", "Open")).PerformClick()
            End If
        Next
    End Sub

    Private Shared Function AllControls(parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    ''' <summary>Closes the window without saving: a save prompt gets OK, which is not Yes.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Run(AddressOf Window.Close)
        Window.Dispose()
        answerTimer.Dispose()
    End Sub
End Class
