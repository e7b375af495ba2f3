' Acts as the hidden-then-shown main window of a tuner reminder: on load it finds or creates an
' INI file beside the executable, optionally turns on debug logging, loads tuner data from a CSV,
' and then either closes or initialises the application and shows itself. It holds the shared
' state for rig control through OmniRig, a TCI connection and UDP sending, along with the bit
' flags and status codes used for OmniRig values. ResetVariables returns most of that state to
' defaults, and stopAllConnections shuts down OmniRig, TCI, UDP and the timers. In Load, the debug
' flag is read before any writeDebug call, and the CSV must load before InitApplication runs.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Windows API calls -----------------------------------------------------------------------
    <Runtime.InteropServices.DllImport("Gdi32.dll")> _
    Private Shared Function CreateRoundRectRgn _
    (ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iRight As Integer, ByVal iBottom As Integer, ByVal iWidth As Integer, ByVal iHeight As Integer _
    ) As IntPtr

    End Function
    ' Windows API calls -----------------------------------------------------------------------

    'OmniRig definitions
    Private WithEvents OmniRigEngine As OmniRig.OmniRigX

    Private Rig As OmniRig.RigX
    Private OurRigNo As Integer
    Private Delegate Sub ShowRigStatusDelegate()
    Private Delegate Sub ShowRigParamsDelegate()

    Public freqOld As Long

    Private commType As String
    Public commState As Boolean

    Public useVFOFreq As Boolean
    Public isSplit As Boolean
    Public appname As String
    Public debugLog As Boolean
    Public TCIPowerOn As Boolean
    Public isElevated As Boolean
    Public counterTimer As Integer
    Private timer2seconds As Integer
    Public TCITuning As Boolean
    Private timerTCITuneSeconds As Integer
    Public TCIReceiver As Integer
    Public recnrStr As String
    Public TCIFreqA As Integer
    Public TCIFreqB As Integer


    'Variables
    Public inifile As String
    Public useClosest As String '.. The closest match that is found when tuning

    ' setup checkbox settings -----------------------------------------------------------------
    Public AllowDecimals As Boolean
    Private lblTune As String
    Private lblLoad As String
    Private lblInd As String
    Private lblDevice As String
    Private lblDevice2 As String
    Private lblDevice3 As String
    Private showthirddevice As String

    Public filterfreq As Integer
    Public filterfreqOld As Integer

    Public editArrayNumber As Integer = 0
    ''' <summary>
    ''' VB array bounds are upper indexes, so (2, 5) gives 3 rows of 6 columns, indexed 0..2 and
    ''' 0..5.
    ''' </summary>
    Public foundArr As String(,) = New String(2, 5) {}

    Public fromSetup As Boolean
    Public restartTCI As Boolean

    'OmniRig variables
    Private Const PM_UNKNOWN As Integer = &H1
    ''' <summary>
    ''' Each PM_ value is a single bit, double the one before, so several can be combined with Or
    ''' and tested with And; for example PM_SPLITON (&amp;H8000) is bit 15 and PM_FM
    ''' (&amp;H40000000) is bit 30.
    ''' </summary>
    Private Const PM_FREQ As Integer = &H2
    Private Const PM_FREQA As Integer = &H4
    Private Const PM_FREQB As Integer = &H8
    Private Const PM_PITCH As Integer = &H10
    Private Const PM_RITOFFSET As Integer = &H20
    Private Const PM_RIT0 As Integer = &H40
    Private Const PM_VFOAA As Integer = &H80
    Private Const PM_VFOAB As Integer = &H100
    Private Const PM_VFOBA As Integer = &H200
    Private Const PM_VFOBB As Integer = &H400
    Private Const PM_VFOA As Integer = &H800
    Private Const PM_VFOB As Integer = &H1000
    Private Const PM_VFOEQUAL As Integer = &H2000
    Private Const PM_VFOSWAP As Integer = &H4000
    Private Const PM_SPLITON As Integer = &H8000
    Private Const PM_SPLITOFF As Integer = &H10000
    Private Const PM_RITON As Integer = &H20000
    Private Const PM_RITOFF As Integer = &H40000
    Private Const PM_XITON As Integer = &H80000
    Private Const PM_XITOFF As Integer = &H100000
    Private Const PM_RX As Integer = &H200000
    Private Const PM_TX As Integer = &H400000
    Private Const PM_CW_U As Integer = &H800000
    Private Const PM_CW_L As Integer = &H1000000
    Private Const PM_SSB_U As Integer = &H2000000
    Private Const PM_SSB_L As Integer = &H4000000
    Private Const PM_DIG_U As Integer = &H8000000
    Private Const PM_DIG_L As Integer = &H10000000
    Private Const PM_AM As Integer = &H20000000
    Private Const PM_FM As Integer = &H40000000

    ''' <summary>
    ''' ST_ values are plain status codes from 0 to 4, compared for equality rather than combined as
    ''' bits.
    ''' </summary>
    Private Const ST_NOTCONFIGURED As Integer = 0
    Private Const ST_DISABLED As Integer = 1
    Private Const ST_PORTBUSY As Integer = 2
    Private Const ST_NOTRESPONDING As Integer = 3
    Private Const ST_ONLINE As Integer = 4


    ' trayicon
    Private WithEvents ni As New NotifyIcon()

    Public bs As New BindingSource
    Public dt As DataTable

    Public TCI As New TCICore
    Public UDPSendActive As Boolean
    Public UDPIPSend As IPAddress
    Public UDPPortSend As Integer

    Public csvloaded As Boolean

    Public devicesList As New HashSet(Of String)

    Private watchDogTicks As Integer
    ''' <summary>
    ''' Dividing the durations by the interval gives the tick counts: 2000 / 50 = 40 ticks in total
    ''' and 1200 / 50 = 24 ticks of fade.
    ''' </summary>
    Private Const TimerInterval As Integer = 50 ' ms
    Private Const TotalDuration As Integer = 2000 ' ms
    Private Const FadeDuration As Integer = 1200 ' ms
    Dim counterTimerLED As Integer = 0 'for only showing the red LED for a bit longer

    Private timerCloseMsgTick As Int16

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Asks Windows to draw this form's title bar in dark mode.
        DarkModeHelper.UseImmersiveDarkMode(Me.Handle, True)

        appname = "TunerReminder" ' only used for filenames

        VFOBFreqLbl.Font = CustomFont.GetInstance(12, FontStyle.Bold Or FontStyle.Italic)
        TXFreqLbl.Font = CustomFont.GetInstance(12, FontStyle.Bold Or FontStyle.Italic)

        ' initlize the INI file
        Dim ApplicationPath As String = Application.StartupPath
        ' Builds the path as the startup folder plus the product name, so a program in C:\App
        ' named Tuner uses C:\App\Tuner.ini.
        inifile = ApplicationPath & "\" & Application.ProductName & ".ini"
        ' Runs before any INI read or write, so the reads below always have a file to work with.
        checkINIExists(inifile)

        ' Only the exact value "1" turns on logging, and debugLog must be set before writeDebug
        ' can log anything.
        If INI_ReadValueFromFile("Misc", "Debug", "", inifile) = "1" Then
            debugLog = True
            writeDebug("Form1: Load() Start Debug")
            writeDebug("Form1: Load() Version: " & Application.ProductVersion)
        End If

        ' Checks for another running copy before this instance writes its version into the shared
        ' INI file.
        checkRunningInstance()
        INI_WriteValueToFile("General", "Version", Application.ProductVersion, inifile)

        csvloaded = False
        ' Keeps the form hidden while its position and data are restored, so a half-initialised
        ' window is never shown.
        Me.Visible = False ' immediately hide this master form
        writeDebug("Form1: Load() restoring window position")
        RestorePosition(Me, appname)

        writeDebug("Form1: Load() loading data from csv file")
        csvloaded = LoadCSVData()

        ' The number 0 is converted implicitly, so the label shows "0".
        TXFreqLbl.Text = 0

        Dim User As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
        Dim MyPrincipal As System.Security.Principal.WindowsPrincipal = New System.Security.Principal.WindowsPrincipal(User)

        ' The result is stored for later use and also written to the debug log.
        isElevated = MyPrincipal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
        writeDebug("Form1: Load() check if program runs as admin:" & isElevated)

        If csvloaded = False Then
            SplashScreen2.Visible = False
            MsgBox("There is a problem with the tuner.csv. Please check the file in the application directory")
            ' BeginInvoke queues CloseMe to run after Load returns, and Exit Sub stops the rest of
            ' the setup from running on bad data.
            Me.BeginInvoke(New MethodInvoker(AddressOf CloseMe))
            writeDebug("Form1: Load() error loading data from csv file")
            Exit Sub
        Else
            writeDebug("Form1: Load() loading data from csv completed")
        End If

        Dim ToolTipbtnTCI As New ToolTip
        ToolTipbtnTCI.ToolTipTitle = "Tune button"
        ToolTipbtnTCI.UseFading = True
        ToolTipbtnTCI.UseAnimation = True
        ToolTipbtnTCI.IsBalloon = True
        ToolTipbtnTCI.ShowAlways = True
        ToolTipbtnTCI.AutoPopDelay = 1000
        ' The delays are in milliseconds: 1 s before showing, 1 s on screen, 0.5 s before showing
        ' again.
        ToolTipbtnTCI.InitialDelay = 1000
        ToolTipbtnTCI.ReshowDelay = 500
        ToolTipbtnTCI.SetToolTip(LblTuneButton, "Click to start or stop tuning (TCI)")

        ' When restartTCI is True, stopAllConnections also tears down TCI, its watchdog timer,
        ' Timer2 and the tune button state.
        restartTCI = True

        InitApplication()
        Me.Visible = True

        'check for program updates
        updater.CheckVersionAsync()
    End Sub

    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0 and to a Boolean gives False. This also turns off
    ''' debug logging. TCIPowerOn, commState, isElevated, inifile, csvloaded and restartTCI keep
    ''' their values.
    ''' </summary>
    Public Sub ResetVariables()
        'OmniRig variables
        OurRigNo = 0
        freqOld = 0
        commType = ""
        useVFOFreq = False
        isSplit = False
        debugLog = False
        counterTimer = 0
        timer2seconds = 0
        TCITuning = False
        timerTCITuneSeconds = 0
        TCIReceiver = Nothing
        recnrStr = ""
        TCIFreqA = Nothing
        TCIFreqB = Nothing

        'Variables
        useClosest = ""
        lblTune = ""
        lblLoad = ""
        lblInd = ""
        lblDevice = ""
        lblDevice2 = ""
        lblDevice3 = ""
        showthirddevice = ""

        filterfreq = Nothing
        filterfreqOld = Nothing
        editArrayNumber = Nothing

        UDPSendActive = Nothing
        UDPPortSend = Nothing
    End Sub

    ''' <summary>
    ''' OmniRig, the UDP sender, Timer1 and TimerTCITune are always stopped. The TCI steps run only
    ''' when restartTCI is True.
    ''' </summary>
    Public Sub stopAllConnections()
        StopOmniRig()
        If restartTCI Then
            ' The power and connection flags are cleared before disconnectTCI, so they already
            ' read as off while the connection is closed.
            TCIPowerOn = False
            commState = False
            disconnectTCI()
            ListenerWatchDog.Stop()
            Timer2.Stop()
            setTuneButtonState(False)
        End If
        StopUDPSender()
        Timer1.Stop()
        TimerTCITune.Stop()
    End Sub

End Class
