''' <summary>
''' Looks up the connection string named Server.ModuleId in the executable's configuration file and
''' caches each answer in one dictionary that every instance shares under a lock.
''' </summary>
Public Class clsConnectionsStrings
    Private Shared cache As New Dictionary(Of String, String)

    Public Function getConnectionString(ByVal Server As String, ByVal ModuleId As String) As String
        Dim key As String = Server & "." & ModuleId
        SyncLock cache
            If Not cache.ContainsKey(key) Then
                ' A missing entry yields Nothing, and that is cached too, so a later edit to the
                ' file stays unseen until CacheReset clears the dictionary.
                cache(key) = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).ConnectionStrings.ConnectionStrings(key)?.ConnectionString
            End If
            Return cache(key)
        End SyncLock
    End Function

    Public Sub CacheReset()
        SyncLock cache
            cache.Clear()
        End SyncLock
    End Sub
End Class
