' STAND-IN: the router's UPnP NAT object, Windows' "HNetCfg.NATUPnP" COM class, a device that isn't
' here. Its StaticPortMappingCollection keeps the mappings it is given, in this process, for every
' instance alike (there is one router); like the router, it refuses a mapping with no client address
' or with a port outside 1-65535.
Imports System.Runtime.InteropServices

Namespace HNetCfg

    <ProgId("HNetCfg.NATUPnP")>
    Public Class NATUPnP
        Public ReadOnly Property StaticPortMappingCollection As StaticPortMappingCollection
            Get
                Return StaticPortMappingCollection.Router
            End Get
        End Property
    End Class

    Public Class StaticPortMapping
        Public Property ExternalPort As Integer
        Public Property Protocol As String
        Public Property InternalPort As Integer
        Public Property InternalClient As String
        Public Property Enabled As Boolean
        Public Property Description As String
    End Class

    Public Class StaticPortMappingCollection
        Inherits Collections.ObjectModel.Collection(Of StaticPortMapping)

        Friend Shared ReadOnly Router As New StaticPortMappingCollection

        Public Overloads Function Add(ByVal lExternalPort As Integer, ByVal bstrProtocol As String, ByVal lInternalPort As Integer, ByVal bstrInternalClient As String, ByVal bEnabled As Boolean, ByVal bstrDescription As String) As StaticPortMapping
            If String.IsNullOrEmpty(bstrInternalClient) OrElse lExternalPort < 1 OrElse lExternalPort > 65535 OrElse lInternalPort < 1 OrElse lInternalPort > 65535 Then
                Throw New COMException("The router refused the mapping.", &H80070057)
            End If
            Dim mapping As New StaticPortMapping With {.ExternalPort = lExternalPort, .Protocol = bstrProtocol, .InternalPort = lInternalPort,
                .InternalClient = bstrInternalClient, .Enabled = bEnabled, .Description = bstrDescription}
            Add(mapping)
            Return mapping
        End Function
    End Class

End Namespace
