' Defines a Windows Forms window holding registry key fields, two-dimensional string tables, an
' application path and two shell32 imports. The constructor builds the designer controls, and
' Dispose frees the component container.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Text
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if freeing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Global Variables
    Private hkcr As Microsoft.Win32.RegistryKey
    Private hklm As Microsoft.Win32.RegistryKey
    Private hkcu As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' VB array bounds are inclusive, so (2, 0) gives 3 rows by 1 column.
    ''' </summary>
    Private cTemplate(2, 0) As String
    Private fTemplate(7, 0) As String
    Private MyCompTemplate(2, 0) As String
    Private MyPanelTemplate(2, 0) As String
    Private FolderTemplate(8, 0) As String
    Private myAppPath As String
    Private Const MAX_PATH As Integer = 256
    ''' <summary>
    ''' The ANSI alias marshals the path as single-byte text.
    ''' </summary>
    Private Declare Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" (ByVal hInst As Integer, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As Integer
    ''' <summary>
    ''' Bound by export ordinal 62 with Unicode marshalling. ByRef iIndex lets the native call write
    ''' back an index.
    ''' </summary>
    <DllImport("shell32", EntryPoint:="#62", CharSet:=CharSet.Unicode)> _
    Public Shared Function PickIconDlg(ByVal ptrHandle As IntPtr, ByVal sFile As System.Text.StringBuilder, ByVal buffer As Integer, ByRef iIndex As Integer) As Integer
    End Function
End Class
