Imports MRP2.Script
Imports MRP2

''' <summary>
''' Holds a templated input from MRP2 to the plugin
''' </summary>
Public MustInherit Class Plugin
    Public Disabled As Boolean
    ''' <summary>
    ''' The protected constructor does not set this, so it stays Nothing until assigned and a
    ''' plugin's own constructor cannot rely on it.
    ''' </summary>
    Public Context As MRP2Context

    Public MustOverride ReadOnly Property Name() As String
    Public MustOverride ReadOnly Property Description() As String
    Public MustOverride ReadOnly Property Author() As String
    Public MustOverride ReadOnly Property Version() As String
    Public MustOverride ReadOnly Property HasSettings() As Boolean
    Public AssemblyName As String

    Public MustOverride Sub OnPluginSettings()  ' Retrieves the plugin's settings data.
    Public MustOverride Sub OnPluginLoad()      ' Initializes plugin.
    Public MustOverride Sub OnPluginClose()     ' End of plugin-life. 

    ' Called when a script starts playing.
    Public MustOverride Sub OnScriptPlay(ByVal index As Integer)
    ' Called when a script stops playing.
    Public MustOverride Sub OnScriptStop(ByVal index As Integer)

    ' Gets a reference to the event current being processed in the script. Returns false if event is to be ignored.
    Public MustOverride Function OnPlayEventProcess(ByVal index As Integer, ByRef ev As ScriptItem) As Boolean
    ''' <summary>
    ''' Unlike these, the per-event handlers take the ScriptItem ByRef, so a plugin can replace
    ''' the item as well as return False to skip it.
    ''' </summary>
    Public MustOverride Sub OnRecordStart()                                       ' Called when a recording has Begin.
    Public MustOverride Sub OnRecordStop()                                        ' Called when a recording has finished.

    ' Gets a reference to the event curently being recorded. Returns false if event is to be ignored.
    Public MustOverride Function OnRecordEventProcess(ByRef ev As ScriptItem) As Boolean

    ' Override if retrieval of a menu item is required.
    Public Overridable Function OnPluginCreateToolStripMenuItem() As System.Windows.Forms.ToolStripMenuItem
        ' Nothing is the default for plugins that add no menu entry, so callers must handle
        ' it.
        Return Nothing
    End Function

    ' Constructor
    Protected Sub New()
    End Sub
End Class
