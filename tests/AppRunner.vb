Imports System.Reflection
Imports System.Threading

''' <summary>
''' Starts one of the programs through its own start (My.MyApplication.Main) on a thread of its own,
''' as a user starts it, waits for its window and runs steps on that window's thread. It answers the
''' message boxes (keeping their texts) and the file and folder dialogs: the only steps that a test
''' does not click.
''' </summary>
Public NotInheritable Class AppRunner
    Implements IDisposable

    Public ReadOnly Form As Form
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The button pressed in a message box that asks Yes or No.</summary>
    Public Answer As DialogResult = DialogResult.Yes
    ''' <summary>What a file or folder dialog is answered with; Nothing cancels it.</summary>
    Public DialogPath As String
    Private ReadOnly Ui As Thread
    Private ReadOnly Watcher As Timer
    Private ReadOnly Answered As New HashSet(Of Form)

    Public Sub New(main As Action(Of String()), Optional culture As String = Nothing)
        ' A program starts with Mono's registry read afresh from its files, as a new process does:
        ' the keys that an earlier program of this process saw may have been removed by reg.exe.
        Dim handlers As Type = GetType(Microsoft.Win32.Registry).Assembly.GetType("Microsoft.Win32.KeyHandler")
        For Each cache In {"key_to_handler", "dir_to_handler"}
            CType(handlers.GetField(cache, BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Collections.Hashtable).Clear()
        Next
        Dim before As List(Of Form) = OpenForms()
        Ui = New Thread(Sub() main(New String() {})) With {.IsBackground = True}
        Ui.SetApartmentState(ApartmentState.STA)
        If culture IsNot Nothing Then Ui.CurrentCulture = New Globalization.CultureInfo(culture)
        Ui.Start()
        Form = WaitFor(Function() OpenForms().FirstOrDefault(Function(f) f.Name = "Form1" AndAlso Not before.Contains(f) AndAlso
                                                                    CBool(Field(f, "shown_raised").GetValue(f))))
        ' Mono's WindowsFormsSynchronizationContext posts through one shared control, made on the
        ' first window thread of the process: once that program has ended, the completions of
        ' WebClient and BackgroundWorker would go nowhere. This program's thread takes it over.
        Run(Sub()
                Dim marshaling As New Control()
                marshaling.CreateControl()
                GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, marshaling)
            End Sub)
        Watcher = New Timer(AddressOf AnswerDialogs, Nothing, 100, 100)
    End Sub

    Private Shared Function OpenForms() As List(Of Form)
        Try
            Return Application.OpenForms.Cast(Of Form).ToList()
        Catch ex As InvalidOperationException
            Return New List(Of Form)
        End Try
    End Function

    ''' <summary>Waits until the function gives something other than Nothing or False.</summary>
    Public Shared Function WaitFor(Of T)(check As Func(Of T), Optional seconds As Integer = 60) As T
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do
            Dim result As T = check()
            If result IsNot Nothing AndAlso Not result.Equals(False) Then Return result
            If Date.Now > deadline Then Throw New TimeoutException("waited " & seconds & " s")
            Thread.Sleep(100)
        Loop
    End Function

    ''' <summary>Runs a step on the window's thread.</summary>
    Public Sub Run(steps As Action)
        Form.Invoke(steps)
    End Sub

    Public Function [Get](Of T)(value As Func(Of T)) As T
        Return CType(Form.Invoke(value), T)
    End Function

    ''' <summary>Waits until a condition read on the window's thread holds.</summary>
    Public Sub Until(condition As Func(Of Boolean), Optional seconds As Integer = 60)
        Try
            WaitFor(Function() [Get](condition), seconds)
        Catch ex As TimeoutException
            Throw New TimeoutException(ex.Message & "; the window shows: " & [Get](Function() Shown(Form)) & "; messages: " & MessagesText())
        End Try
    End Sub

    ''' <summary>The texts of the visible labels, for the message of a wait that timed out.</summary>
    Private Shared Function Shown(parent As Control) As String
        Return String.Join(" | ", parent.Controls.Cast(Of Control).Where(Function(c) c.Visible).
            Select(Function(c) If(TypeOf c Is Label, c.Text, Shown(c))).Where(Function(t) t <> ""))
    End Function

    Public Function MessagesText() As String
        SyncLock Messages
            Return String.Join(vbLf, Messages)
        End SyncLock
    End Function

    Private Shared Function Field(target As Object, name As String) As FieldInfo
        Dim type As Type = target.GetType()
        While type IsNot Nothing
            Dim found As FieldInfo = type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If found IsNot Nothing Then Return found
            type = type.BaseType
        End While
        Return Nothing
    End Function

    Private Sub AnswerDialogs(state As Object)
        ' A dialog shown again (the same dialog's window) is answered again.
        SyncLock Answered
            Answered.RemoveWhere(Function(dialog) Not dialog.Visible)
        End SyncLock
        For Each dialog In OpenForms()

            Dim kind As String = dialog.GetType().Name
            If (kind <> "MessageBoxForm" AndAlso kind <> "DialogForm") OrElse Not dialog.Visible Then Continue For
            SyncLock Answered
                If Not Answered.Add(dialog) Then Continue For
            End SyncLock
            dialog.BeginInvoke(New Action(Sub() AnswerDialog(dialog, kind)))
        Next
    End Sub

    Private Sub AnswerDialog(dialog As Form, kind As String)
        If kind = "MessageBoxForm" Then
            SyncLock Messages
                Messages.Add(CStr(Field(dialog, "msgbox_text").GetValue(dialog)))
            End SyncLock
            Dim buttons = CType(Field(dialog, "msgbox_buttons").GetValue(dialog), MessageBoxButtons)
            dialog.DialogResult = If(buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel, Answer, DialogResult.OK)
            Return
        End If
        Dim owner As Object = Field(dialog, "owner").GetValue(dialog)
        If DialogPath Is Nothing AndAlso TypeOf owner Is FileDialog Then
            CType(Field(owner, "cancelButton").GetValue(owner), Button).PerformClick()
        ElseIf DialogPath Is Nothing Then
            dialog.DialogResult = DialogResult.Cancel
        ElseIf TypeOf owner Is FolderBrowserDialog Then
            Field(owner, "selectedPath").SetValue(owner, DialogPath)
            dialog.DialogResult = DialogResult.OK
        Else
            CType(Field(owner, "fileNameComboBox").GetValue(owner), ComboBox).Text = DialogPath
            CType(Field(owner, "openSaveButton").GetValue(owner), Button).PerformClick()
        End If
    End Sub

    ''' <summary>Closes the window as a user does, and waits for the program to end.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Ui.IsAlive AndAlso Not Form.IsDisposed Then Form.BeginInvoke(New Action(AddressOf Form.Close))
        If Not Ui.Join(20000) AndAlso Not Form.IsDisposed Then Form.Invoke(New Action(AddressOf Application.ExitThread))
        Ui.Join(20000)
        Watcher.Dispose()
    End Sub

End Class
