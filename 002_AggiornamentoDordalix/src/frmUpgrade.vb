' Declares the form's state fields, the native Windows entry points it can call for dial-up,
' connection state, the Windows directory and shell launching, and its disposal logic. Only
' Dispose has a body here. It releases the designer's component container and then always hands
' off to the base form.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Math
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

#End Region

    Dim fname As String
    Dim aggstr As String
    ''' <summary>
    ''' These are dwflags values for InternetAutodial. They can be combined with Or.
    ''' </summary>
    Private Const INTERNET_AUTODIAL_FORCE_ONLINE As Integer = 1
    Private Const INTERNET_AUTODIAL_FORCE_UNATTENDED As Integer = 2
    Dim stat As Integer
    Dim impman As clsImpostazioni
    Dim fileDownload As String
    Dim DataServer As Date

    ''' <summary>
    ''' Hangs up a connection opened by InternetAutodial. dwReserved must be zero; InternetAutodial's
    ''' hwndParent is a window handle, zero for none.
    ''' </summary>
    Private Declare Function InternetAutodialHangup Lib "wininet.dll" (ByVal dwReserved As Integer) As Integer
    Private Declare Function InternetAutodial Lib "wininet.dll" (ByVal dwflags As Integer, ByVal hwndParent As IntPtr) As Integer
    ''' <summary>
    ''' dwflags is ByRef because the API writes connection-type bits into it. A nonzero result means
    ''' connected.
    ''' </summary>
    Private Declare Function InternetGetConnectedState Lib "wininet.dll" (ByRef dwflags As Integer, ByVal dwReserved As Integer) As Integer
    ''' <summary>
    ''' The ANSI alias needs a preallocated String buffer with nSize as its length. The result is
    ''' the number of characters written.
    ''' </summary>
    Private Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    ''' <summary>
    ''' A return value above 32 means the launch succeeded.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees MyBase.Dispose runs even if components.Dispose throws.
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
