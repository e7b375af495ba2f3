' Stand-in for the OmniRig COM server, for running TunerReminder without a rig.
' Rig state lives in memory; a person drives it with lines on standard input (see ReadConsole).

Namespace OmniRig

    Public Enum RigParamX As Integer
        PM_UNKNOWN = &H1
        PM_FREQ = &H2
        PM_FREQA = &H4
        PM_FREQB = &H8
        PM_PITCH = &H10
        PM_RITOFFSET = &H20
        PM_RIT0 = &H40
        PM_VFOAA = &H80
        PM_VFOAB = &H100
        PM_VFOBA = &H200
        PM_VFOBB = &H400
        PM_VFOA = &H800
        PM_VFOB = &H1000
        PM_VFOEQUAL = &H2000
        PM_VFOSWAP = &H4000
        PM_SPLITON = &H8000
        PM_SPLITOFF = &H10000
        PM_RITON = &H20000
        PM_RITOFF = &H40000
        PM_XITON = &H80000
        PM_XITOFF = &H100000
        PM_RX = &H200000
        PM_TX = &H400000
        PM_CW_U = &H800000
        PM_CW_L = &H1000000
        PM_SSB_U = &H2000000
        PM_SSB_L = &H4000000
        PM_DIG_U = &H8000000
        PM_DIG_L = &H10000000
        PM_AM = &H20000000
        PM_FM = &H40000000
    End Enum

    <Runtime.InteropServices.ComVisible(True)>
    <Runtime.InteropServices.ProgId("OmniRig.OmniRigX")>
    Public Class OmniRigX

        Private Shared ReadOnly StartLock As New Object()
        Private Shared Reader As Thread
        ' The console reader drives the engine created last.
        Private Shared Current As OmniRigX

        Public Event StatusChange(RigNumber As Integer) ' never raised: the status is always "On-line"
        Public Event ParamsChange(RigNumber As Integer, Params As Integer)

        Public ReadOnly Property InterfaceVersion As Integer = &H210
        Public ReadOnly Property Rig1 As RigX
        Public ReadOnly Property Rig2 As RigX

        ''' <summary>
        ''' Both rigs start at 0 Hz, upper sideband, split off and receiving, whereas the real
        ''' server reports what the connected radios are set to.
        ''' </summary>
        Public Sub New()
            Rig1 = New RigX(Me, 1)
            Rig2 = New RigX(Me, 2)
            SyncLock StartLock
                Current = Me
                If Reader Is Nothing Then
                    Reader = New Thread(AddressOf ReadConsole) With {.IsBackground = True, .Name = "OmniRig stand-in input"}
                    Reader.Start()
                End If
            End SyncLock
        End Sub

        Friend Sub OnParamsChange(rigNumber As Integer, params As Integer)
            ' Handlers run on whichever thread made the change, often the console reader's
            ' background thread, whereas a single-threaded-apartment COM client gets the real
            ' server's events on its own thread.
            RaiseEvent ParamsChange(rigNumber, params)
        End Sub

        ' Lines look like "1 FreqA 14074000", "2 Split on", "1 Tx off", "1 Mode PM_SSB_U".
        Private Shared Sub ReadConsole()
            Dim line As String = Console.In.ReadLine()
            While line IsNot Nothing
                If line.Trim() <> "" AndAlso Not Apply(line) Then
                    Console.Error.WriteLine("OmniRig stand-in: ignored line: " & line)
                End If
                line = Console.In.ReadLine()
            End While
        End Sub

        Private Shared Function Apply(line As String) As Boolean
            Dim p = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If p.Length <> 3 OrElse (p(0) <> "1" AndAlso p(0) <> "2") Then Return False
            Dim engine As OmniRigX
            SyncLock StartLock : engine = Current : End SyncLock
            Dim rig = If(p(0) = "1", engine.Rig1, engine.Rig2)
            Dim onOff = p(2).ToLowerInvariant()
            Dim hz As Integer, mode As RigParamX
            Select Case p(1).ToLowerInvariant()
                Case "freqa"
                    If Not Integer.TryParse(p(2), hz) Then Return False
                    rig.FreqA = hz
                Case "freqb"
                    If Not Integer.TryParse(p(2), hz) Then Return False
                    rig.FreqB = hz
                Case "split"
                    If onOff <> "on" AndAlso onOff <> "off" Then Return False
                    rig.Split = If(onOff = "on", RigParamX.PM_SPLITON, RigParamX.PM_SPLITOFF)
                Case "tx"
                    If onOff <> "on" AndAlso onOff <> "off" Then Return False
                    rig.Tx = If(onOff = "on", RigParamX.PM_TX, RigParamX.PM_RX)
                Case "mode" ' only the eight mode names, PM_CW_U .. PM_FM
                    If IsNumeric(p(2)) OrElse Not [Enum].TryParse(p(2), True, mode) OrElse
                       Not [Enum].IsDefined(GetType(RigParamX), mode) OrElse mode < RigParamX.PM_CW_U Then Return False
                    rig.Mode = mode
                Case Else : Return False
            End Select
            Return True
        End Function

    End Class

End Namespace
