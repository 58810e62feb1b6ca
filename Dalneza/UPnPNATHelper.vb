''' <summary>
''' Port mappings on the router, through Windows' UPnP NAT object.
''' </summary>
Public Class UPnPNATHelper

    ''' <summary>
    ''' Maps externalPort on the router to internalPort of the client address. The router's refusal
    ''' comes back as an exception.
    ''' </summary>
    Public Shared Sub Add(ByVal externalPort As Integer, ByVal protocol As String, ByVal internalPort As Integer, ByVal client As String, ByVal enabled As Boolean, ByVal description As String)
        Dim nat As Object = CreateObject("HNetCfg.NATUPnP")
        nat.StaticPortMappingCollection.Add(externalPort, protocol.ToUpper, internalPort, client, enabled, description)
    End Sub

End Class
