Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to My Project\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("TunerReminder.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' Background of the device panels.
        ''' </summary>
        Friend ReadOnly Property lcddisplay_dark() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lcddisplay_dark"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
