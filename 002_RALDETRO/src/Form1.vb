' Holds part of a Windows Forms form class: a path string, the control fields for the form's
' buttons, labels, check boxes, radio buttons and pictures, and a kernel32 Sleep import.
Imports System.Net
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.Security.Policy

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as Nothing until code assigns it, so check it before use.
    ''' </summary>
    Private Projet_path As String

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles-bound
    ''' handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents BtnAddDIK As Button
    Friend WithEvents LbDesDIK As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label17 As Label
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents Button1 As Button
    Friend WithEvents CmbLng As ComboBox
    Friend WithEvents TabInstall As TabPage
    Friend WithEvents GrpInstall As GroupBox
    Friend WithEvents LbInfoInstallUpgrade As Label
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents CkdispAllEd As CheckBox
    Friend WithEvents BtnOKInstallSett As Button
    Friend WithEvents CkRemoveUpgrade As CheckBox
    Friend WithEvents LbDisableUpgrade As Label
    Friend WithEvents CkUpgradeW11 As CheckBox
    Friend WithEvents LbInfoEnableUpgradeOld As Label
    Friend WithEvents PictureBox7 As PictureBox
    ''' <summary>
    ''' These two are RadioButtons, unlike the CheckBox fields with the same Ck prefix, so if they
    ''' share a container only one can be checked at a time.
    ''' </summary>
    Friend WithEvents CkLnkDIK As RadioButton
    Friend WithEvents CkFullDIK As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents CkBootOldSetup As CheckBox
    Friend WithEvents CkBootDisableBL As CheckBox
    Friend WithEvents Label3 As Label

    ''' <summary>
    ''' This blocks the calling thread for the given milliseconds; called on the UI thread, the form
    ''' stops responding until it returns.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

End Class
