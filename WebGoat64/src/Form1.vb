' Declares the Form1 window: its controls, a late-bound shell object and public fields for paths,
' history, zoom and URL-list state that the rest of the class reads and writes. Field initializers
' run on each construction before the constructor body, so the path fields are already set when
' InitializeComponent runs. Dispose releases the components container before handing off to the
' base Form.
Imports mshtml
Imports System
Imports System.Windows.Forms
Imports System.IO
Imports Accessibility
Imports System.Xml.XPath
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Win32
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to each control's events once the field
    ''' holds a control.
    ''' </summary>
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox36 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox37 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox38 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox39 As System.Windows.Forms.PictureBox

    Dim objEvent As CEventObj
    ''' <summary>
    ''' With no As clause this is Object, so every call on it is late-bound; CreateObject runs on
    ''' each Form1 construction and throws if the WScript.Shell COM class can't be created.
    ''' </summary>
    Dim wsh = CreateObject("WScript.Shell")

    Public homepage As String
    Public url As String()
    Public zoomfactor As String
    Public newbrowser As Boolean = False
    Public history As Integer = 0
    Public page As String()
    Public back As Boolean = False
    Public forward As Boolean = False
    Public zoompct As Integer
    Public goodstring As String = String.Empty
    Public betterstring As String = String.Empty
    Public iString As String = String.Empty
    Public args As String = String.Empty
    Public loadpage As String = String.Empty
    Public email As String = String.Empty
    Public pbh As Integer
    Public pbw As Integer
    Public pwidth As String
    Public factor As Decimal
    Public temp As String = String.Empty

    ''' <summary>
    ''' The two-operand If returns the environment value when the variable exists, and falls back to
    ''' C:\WG64 only when GetEnvironmentVariable returns Nothing.
    ''' </summary>
    Public path As String = If(Environment.GetEnvironmentVariable("WG64_PATH"), "C:\WG64")
    Public userpath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
    Public testpath As String = "C:\"
    Public authpath As String = userpath & "\"
    ''' <summary>
    ''' Each folder path is the user profile plus a subfolder and a trailing backslash, so a file
    ''' name can be appended directly; a profile of C:\Users\a gives C:\Users\a\Favorites\.
    ''' </summary>
    Public favpath As String = Environment.GetFolderPath(
        Environment.SpecialFolder.UserProfile) & "\Favorites\"
    Public picpath As String = Environment.GetFolderPath(
        Environment.SpecialFolder.UserProfile) & "\Pictures\"
    Public docpath As String = Environment.GetFolderPath(
        Environment.SpecialFolder.UserProfile) & "\Documents\"
    Public deskpath As String = Environment.GetFolderPath(
        Environment.SpecialFolder.UserProfile) & "\Desktop\"

    Public shortcutstring As String = String.Empty
    Public originalzoom As Integer

    Public init As Boolean = False

    Public authfile As String = "cpuid.dll"
    Public testfile As String = "vfs.sys"

    Public doy As String = String.Empty

    ''' <summary>
    ''' With no As clause this field is Object, so whatever is stored here keeps its own runtime type.
    ''' </summary>
    Public intVersion
    Public trial As Boolean = True

    Public lblist As String()
    Public urlstring As String = String.Empty
    Public totalurls As Integer

    Public typedtext As String = String.Empty
    Public newtext As Boolean = False
    Public legiturl As Boolean = False
    Public nolist As Boolean = False
    Public pagechange As Integer = 0

    ''' <summary>
    ''' The field initializers above have already run by the time this body starts, so
    ''' InitializeComponent sees them set.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The guard skips components when it is Nothing, and it does nothing when disposing is
            ' False, as on a finalizer call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base Form still releases its resources even if disposing
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
