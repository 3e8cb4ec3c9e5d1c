' Module-level state shared across the program: the main window, HomeSeer API handles, debug and
' HTML writers, device tables, lookup dictionaries and startup flags. The dictionaries are created
' empty when the module loads, so callers can add to them without first creating them.
Imports HomeSeerAPI
Imports System.IO

Module GlobalState

    Friend MainWindow As frmMain
    Friend HsEvents As HomeSeerAPI.strEventData()             'HomeSeer Events (Named trigger/actions)
    Friend DebugFile As String
    Friend DebugWriter As StreamWriter
    Friend HtmlWriter As StreamWriter
    Friend BaseUrl As String
    Friend WebControlWidth As Integer
    Friend WebControlHeight As Integer
    Friend dtDevices As DataTable
    Friend dvDevices As DataView
    ''' <summary>
    ''' Starts False, so code can tell that no HomeSeer connection has been made yet.
    ''' </summary>
    Friend HsConnected As Boolean = False
    Friend colDevices As Generic.Dictionary(Of Integer, String()) = New Generic.Dictionary(Of Integer, String())
    Friend ProgramStartingUp As Boolean = True
    Friend CurrentDevRef As Integer = 0
    Friend CurrentSort As String = ""
    Friend LastMiscFieldSelected As Integer = 0
    Friend MinFormHeight As Integer = 625
    Friend MinFormWidth As Integer = 805
    Friend AllFullNames As Generic.Dictionary(Of String, String) = New Generic.Dictionary(Of String, String)
    Friend DuplicateNames As Generic.Dictionary(Of String, String) = New Generic.Dictionary(Of String, String)

    ''' <summary>
    ''' Created stopped, so it measures nothing until Start is called.
    ''' </summary>
    Friend StartupStopWatch As System.Diagnostics.Stopwatch = New System.Diagnostics.Stopwatch()

    Friend DocumentLoaded As Boolean = False

End Module

Module Util

    ''' <summary>
    ''' These stay Nothing until assigned, so any call through them before then fails.
    ''' </summary>
    Public hs As HomeSeerAPI.IHSApplication
    Public callback As HomeSeerAPI.IAppCallbackAPI
    Public Instance As String = ""

    Public Const IFACE_NAME As String = "galteRel"
    Friend WritingToClipBoard As Boolean = False

End Module
