' Declares six private delegate types on Form1, each taking one string and returning nothing, so
' any Form1 method with that single-string shape can be wrapped in them.
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Private Delegate Sub DelegDelVersOK(texte As String)
    Private Delegate Sub DelegEnableCTRL(texte As String)
    Private Delegate Sub DelegIntegOK(texte As String)
    Private Delegate Sub DelegIsoOK(texte As String)
    Private Delegate Sub DelegMntOk(texte As String)
    Private Delegate Sub DelegUnMntOk(texte As String)

End Class
