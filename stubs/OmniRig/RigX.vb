' Stand-in for the OmniRig COM server, for running TunerReminder without a rig.
' One rig's state. Each change raises the engine's ParamsChange on the thread that made it.

Namespace OmniRig

    <Runtime.InteropServices.ComVisible(True)>
    Public Class RigX
        Private ReadOnly Engine As OmniRigX, Number As Integer, Gate As New Object()
        Private _freqA, _freqB As Integer
        Private _mode As RigParamX = RigParamX.PM_SSB_U, _split As RigParamX = RigParamX.PM_SPLITOFF, _tx As RigParamX = RigParamX.PM_RX

        Friend Sub New(engine As OmniRigX, number As Integer)
            Me.Engine = engine : Me.Number = number
        End Sub

        ''' <summary>
        ''' This is fixed text, so this rig is always reported on-line, while the real server's
        ''' status string follows the radio's connection.
        ''' </summary>
        Public ReadOnly Property StatusStr As String = "On-line"
        Public ReadOnly Property RigType As String = "Stand-in"

        Public Property FreqA As Integer
            Get
                SyncLock Gate : Return _freqA : End SyncLock
            End Get
            Set(value As Integer)
                ' The change is stored and ParamsChange is raised before the setter returns,
                ' whereas the real server sends a command to the radio and reports new values once
                ' it reads them back.
                Dim c As Integer : SyncLock Gate : c = Put(_freqA, value, RigParamX.PM_FREQA) : End SyncLock : Notify(c)
            End Set
        End Property

        Public Property FreqB As Integer
            Get
                SyncLock Gate : Return _freqB : End SyncLock
            End Get
            Set(value As Integer)
                Dim c As Integer : SyncLock Gate : c = Put(_freqB, value, RigParamX.PM_FREQB) : End SyncLock : Notify(c)
            End Set
        End Property

        Public Property Mode As RigParamX
            Get
                SyncLock Gate : Return _mode : End SyncLock
            End Get
            Set(value As RigParamX)
                Dim c As Integer : SyncLock Gate : c = Put(_mode, value, value) : End SyncLock : Notify(c)
            End Set
        End Property

        Public Property Split As RigParamX
            Get
                SyncLock Gate : Return _split : End SyncLock
            End Get
            Set(value As RigParamX)
                Dim c As Integer : SyncLock Gate : c = Put(_split, value, value) : End SyncLock : Notify(c)
            End Set
        End Property

        Public Property Tx As RigParamX
            Get
                SyncLock Gate : Return _tx : End SyncLock
            End Get
            Set(value As RigParamX)
                Dim c As Integer : SyncLock Gate : c = Put(_tx, value, value) : End SyncLock : Notify(c)
            End Set
        End Property

        ' RX stays on VFO A; while split, TX is on VFO B.
        Public Function GetRxFrequency() As Integer
            Return FreqA
        End Function

        Public Function GetTxFrequency() As Integer
            SyncLock Gate : Return If(_split = RigParamX.PM_SPLITON, _freqB, _freqA) : End SyncLock
        End Function

        Public Sub SetSimplexMode(freq As Integer)
            Dim c As Integer
            SyncLock Gate
                c = Put(_freqA, freq, RigParamX.PM_FREQA) Or Put(_split, RigParamX.PM_SPLITOFF, RigParamX.PM_SPLITOFF)
            End SyncLock
            Notify(c)
        End Sub

        Public Sub SetSplitMode(rxFreq As Integer, txFreq As Integer)
            Dim c As Integer
            SyncLock Gate
                c = Put(_freqA, rxFreq, RigParamX.PM_FREQA) Or Put(_freqB, txFreq, RigParamX.PM_FREQB) Or
                    Put(_split, RigParamX.PM_SPLITON, RigParamX.PM_SPLITON)
            End SyncLock
            Notify(c)
        End Sub

        ' Stores value in field; returns flag if that was a change, else 0. Call under Gate.
        Private Shared Function Put(Of T)(ByRef field As T, value As T, flag As RigParamX) As Integer
            If field.Equals(value) Then Return 0
            field = value
            Return flag
        End Function

        ' Raised outside the lock, so a handler may read the rig (or Invoke onto the UI thread).
        Private Sub Notify(changed As Integer)
            If changed <> 0 Then Engine.OnParamsChange(Number, changed)
        End Sub
    End Class

End Namespace
