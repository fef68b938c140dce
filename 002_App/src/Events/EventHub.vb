Namespace Events
    ''' <summary>
    ''' The program's one notification pair: a number (progress, a count, a close request) and a
    ''' text (a message or status). Forms subscribe on load and unsubscribe on closing.
    ''' </summary>
    Public Class EventHub
        Public Delegate Sub ProgressHandler(ByVal value As Integer)
        Public Delegate Sub StringEventHandler(ByVal text As String)

        Public Event ProgressChanged As ProgressHandler
        Public Event StatusChanged As StringEventHandler

        Public Sub AddProgressHandler(ByVal handler As ProgressHandler)
            AddHandler ProgressChanged, handler
        End Sub

        Public Sub AddStatusHandler(ByVal handler As StringEventHandler)
            AddHandler StatusChanged, handler
        End Sub

        Public Sub RemoveProgressHandler(ByVal handler As ProgressHandler)
            RemoveHandler ProgressChanged, handler
        End Sub

        Public Sub RemoveStatusHandler(ByVal handler As StringEventHandler)
            RemoveHandler StatusChanged, handler
        End Sub

        Public Sub NotifyProgress(ByVal value As Integer)
            RaiseEvent ProgressChanged(value)
        End Sub

        Public Sub NotifyThemeChanged(ByVal text As String)
            RaiseEvent StatusChanged(text)
        End Sub
    End Class
End Namespace
