Imports System.ServiceModel
Imports System.ServiceModel.Description
''' <summary>
''' Multiple lets WCF run calls on one instance concurrently, so conn may be used by several calls
''' at once.
''' </summary>
<ServiceBehavior(ConcurrencyMode:=ConcurrencyMode.Multiple)> _
Public Class GetConnectionsStrings
    Implements IConnectionsStrings
    Private conn As clsConnectionsStrings

    Sub New()
        ' Each service instance builds its own helper, which both operations then reuse.
        conn = New clsConnectionsStrings
    End Sub
    Public Function GetConnectionString(ByVal Server As String, ByVal ModuleId As String) As String Implements IConnectionsStrings.GetConnectionString
        Return conn.getConnectionString(Server, ModuleId)
    End Function
    Public Sub CacheReset() Implements IConnectionsStrings.CacheReset
        conn.CacheReset()
    End Sub

End Class
