' Provides a custom context-menu renderer and the startup path that connects to OmniRig through
' COM. StartOmniRig reuses an existing OmniRigEngine, or creates one through
' CreateOmniRigEngineAsync with a time limit. It then either selects the rig given by OurRigNo or
' reports the failure through writeConnStatus, helper.writeDebug or a message box.
Option Explicit On
Option Strict On

Imports System.Net.Sockets
Imports System.Threading
Imports OmniRig
Imports System.Threading.Tasks
Imports System.Runtime.InteropServices

Imports System.Net.Dns

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Class MyRenderer
        Inherits ToolStripProfessionalRenderer

        ''' <summary>
        ''' The branches are checked in order, so a hovered item always shows dark green, even the
        ''' on-top item.
        ''' </summary>
        Protected Overrides Sub OnRenderMenuItemBackground(ByVal e As ToolStripItemRenderEventArgs) 'draws alternative Color in ContextMenu
            If e.Item.Selected Then
                Dim Bound = New Rectangle(Point.Empty, e.Item.Size)
                e.Graphics.FillRectangle(Brushes.DarkGreen, Bound)
                e.Graphics.DrawRectangle(Pens.DarkGreen, 1, 0, Bound.Width - 2, Bound.Height - 1)
            ElseIf e.Item.Name = "ToolStripMenuItemOnTop" And Form1.TopMost Then
                Dim Bound = New Rectangle(Point.Empty, e.Item.Size)
                e.Graphics.FillRectangle(Brushes.Green, Bound)
                e.Graphics.DrawRectangle(Pens.Green, 1, 0, Bound.Width - 2, Bound.Height - 1)
            Else
                Dim Bound = New Rectangle(Point.Empty, e.Item.Size)
                e.Graphics.FillRectangle(Brushes.Black, Bound)
                e.Graphics.DrawRectangle(Pens.Black, 1, 0, Bound.Width - 2, Bound.Height - 1)
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Creates the COM engine on a pool thread and races it against a delay, returning Nothing if
    ''' the delay wins or if creation throws.
    ''' </summary>
    Private Async Function CreateOmniRigEngineAsync(ByVal timeout As Integer) As Task(Of Object)
        Dim cts As New CancellationTokenSource()
        Dim token As CancellationToken = cts.Token
        Dim engineTask As Task(Of Object) = Task.Run(Of Object)(Function() As Object
                                                                    Try
                                                                        Return CreateObject("OmniRig.OmniRigX", "")
                                                                    Catch ex As Exception
                                                                        Return Nothing
                                                                    End Try
                                                                End Function, token)
        Dim delayTask As Task = Task.Delay(timeout, token)
        Dim completedTask As Task = Await Task.WhenAny(engineTask, delayTask)
        If completedTask Is delayTask Then
            ' Cancelling ends the delay and stops the creation task only if it has not started
            ' yet; a creation already running continues and its result is dropped.
            cts.Cancel()
            Return Nothing
        End If
        Return Await engineTask
    End Function

    Private Async Sub StartOmniRig()
        If OmniRigEngine Is Nothing Then
            ' Waits at most 3000 ms for the engine.
            OmniRigEngine = CType(Await CreateOmniRigEngineAsync(3000), OmniRig.OmniRigX)
            If OmniRigEngine Is Nothing Then
                writeConnStatus(True, "Error connecting OmniRig. Maybe its running with Admin-Rights?", "OmniRig")
                helper.writeDebug("Form1: StartOmniRig() Error on creating OmniRigEngine object => maybe OmniRig is running in Admin-mode (or vice-versa)?")
            ElseIf OmniRigEngine.InterfaceVersion >= &H101 AndAlso OmniRigEngine.InterfaceVersion <= &H299 Then
                SelectRig(OurRigNo)
            Else
                OmniRigEngine = Nothing
                commState = False
                MsgBox("OmniRig Is Not installed Or has a wrong version number", MsgBoxStyle.OkOnly)
                writeConnStatus(True, "Not installed Or has a wrong version number", "OmniRig")
            End If
        Else
            ' An engine that already exists is kept and only commState is reset.
            commState = False
        End If
    End Sub

End Class
