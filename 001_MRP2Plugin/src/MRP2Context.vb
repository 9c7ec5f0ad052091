Imports MRP2
Imports System.Windows.Forms

''' <summary>
''' Context-class to be passed to plugins. Contains relevant information
''' about the running program and it's methods accepting input that 
''' plugins may use to run the program in the desired way.
''' </summary>
Public Class MRP2Context

    ' APPLICATION FORM HOTKEYS
    Private Const WM_HOTKEY As Integer = &H312
    ''' <summary>
    ''' These ids go out as the wParam of WM_HOTKEY, so they must equal the ids the main form
    ''' checks for its record and play hotkeys.
    ''' </summary>
    Private Const REC_ID As Integer = 1020
    Private Const PLAY_ID As Integer = 1021

    ' WIN32
    Private Declare Auto Function PostMessage Lib "user32" (ByVal hWnd As IntPtr, ByVal msg As UInteger, ByVal wParam As IntPtr, _
       ByVal lParam As IntPtr) As Boolean

    ' MEMBERS
    Private MainAppForm As Form
    Private PluginMenuItem As ToolStripMenuItem
    Private CurrentAppScript As Script

    ''' <summary>
    ''' An instance to the application's main form.
    ''' </summary>
    Public ReadOnly Property MainApplicationForm() As Form
        Get
            Return MainAppForm
        End Get
    End Property

    ''' <summary>
    ''' An instance to the active script.
    ''' </summary>
    Public ReadOnly Property CurrentScript() As Script
        Get
            Return CurrentAppScript
        End Get
    End Property

    ''' <summary>
    ''' Closes the application
    ''' </summary>
    Public Sub CloseApplication()
        ' This goes through the form's usual FormClosing handling, so a handler there can
        ' still cancel the close.
        MainApplicationForm.Close()
    End Sub

    ''' <summary>
    ''' Presses the record button.
    ''' </summary>
    Public Sub PressRecord()
        ' PostMessage only queues the message and returns at once, so recording starts later,
        ' when the form's message loop handles it.
        PostMessage(MainAppForm.Handle, WM_HOTKEY, CType(REC_ID, IntPtr), Nothing)
    End Sub

    ''' <summary>
    ''' Presses the play button.
    ''' </summary>
    Public Sub PressPlay()
        PostMessage(MainAppForm.Handle, WM_HOTKEY, CType(PLAY_ID, IntPtr), Nothing)
    End Sub

    ''' <summary>
    ''' Both are kept as given, and CurrentScript returns this same instance for the life of the
    ''' context.
    ''' </summary>
    Public Sub New(mainForm As Form, cScript As Script)
        MainAppForm = mainForm
        CurrentAppScript = cScript
    End Sub

End Class
