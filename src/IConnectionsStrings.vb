Imports System.ServiceModel
''' <summary>
''' WCF exposes this contract, and GetConnectionsStrings implements both operations by forwarding to
''' its helper.
''' </summary>
<ServiceContract()> _
Public Interface IConnectionsStrings
    <OperationContract()> _
    Function GetConnectionString(ByVal Server As String, ByVal ModuleId As String) As String
    <OperationContract()> _
    Sub CacheReset()
End Interface
