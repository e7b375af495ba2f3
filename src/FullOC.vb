Public Class FullOC
    ''' <summary>
    ''' Variable to shared-memory from TCI, MainModule
    ''' </summary>
    Private _commState As Boolean

    ''' <summary>
    ''' Raised if value has changed, MainModule
    ''' </summary>
    Public Event VariableChanged As EventHandler

    ''' <summary>
    ''' Property raises the event if value changes (-> WPF/MVVM)
    ''' </summary>
    Public Property commState As Boolean
        Get
            Return _commState
        End Get
        Set(value As Boolean)
            'raise the change only if value has changed
            If _commState <> value Then
                ' The field is set before the event is raised, so handlers read the new value;
                ' assigning the same value again raises nothing.
                _commState = value
                OnVariableChanged()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Raise the event if value has changed
    ''' </summary>
    Protected Sub OnVariableChanged()
        RaiseEvent VariableChanged(Me, EventArgs.Empty)
    End Sub


End Class
