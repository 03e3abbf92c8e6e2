''' <summary>
''' The status label (LbStatus) is written by the BackgroundWorkers too. Under Mono, a label whose
''' text is set from a thread other than its window's measures and draws it there, beside the
''' window's own drawing, and the process may crash: the text is set on the window's thread.
''' </summary>
Public Class WorkerLabel
    Inherits Label

    Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            If InvokeRequired Then Invoke(Sub() MyBase.Text = value) Else MyBase.Text = value
        End Set
    End Property

End Class
