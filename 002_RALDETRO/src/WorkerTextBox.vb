''' <summary>
''' The console (TxtCons) and details (TxtDet) boxes are written by the BackgroundWorkers. Under Mono
''' a TextBox whose text is set from a thread other than its window's deadlocks on the display, so
''' the text and lines are set and read on the window's thread.
''' </summary>
Public Class WorkerTextBox
    Inherits TextBox

    Public Overrides Property Text As String
        Get
            If InvokeRequired Then Return CStr(Invoke(Function() MyBase.Text)) Else Return MyBase.Text
        End Get
        Set(value As String)
            If InvokeRequired Then Invoke(Sub() MyBase.Text = value) Else MyBase.Text = value
        End Set
    End Property

    Public Shadows Property Lines As String()
        Get
            If InvokeRequired Then Return CType(Invoke(Function() MyBase.Lines), String()) Else Return MyBase.Lines
        End Get
        Set(value As String())
            If InvokeRequired Then Invoke(Sub() MyBase.Lines = value) Else MyBase.Lines = value
        End Set
    End Property

End Class
