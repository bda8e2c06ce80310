' Stand-in for the FSUIPC client library (FSUIPCClient.dll). The real library talks to a running
' flight simulator, which cannot be had here; this one only offers the members that the program calls.
Namespace FSUIPC

    Public Class Offset(Of T)
        Public ReadOnly Address As Integer
        Public Sub New(address As Integer)
            Me.Address = address
        End Sub
    End Class

    Public NotInheritable Class FSUIPCConnection
        Private Shared IsOpen As Boolean

        Public Shared Sub Close()
            IsOpen = False
        End Sub
    End Class

End Namespace
