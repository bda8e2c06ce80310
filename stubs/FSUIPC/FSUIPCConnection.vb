' Stand-in for the FSUIPC client library (FSUIPCClient.dll). The real library talks to a running
' flight simulator, which cannot be had here; this one only offers the members that the program
' calls. It stands in for the simulator too: the aircraft's position comes from the environment
' variable FSUIPC_STANDIN_POSITION, "latitude,longitude,magnetic variation" in degrees (north, east
' and east variation positive). Without it, Open fails as it does when no simulator runs.
Imports System.Globalization

Namespace FSUIPC

    Friend Interface IOffset
        ReadOnly Property Address As Integer
        Sub SetRaw(raw As Object)
    End Interface

    ''' <summary>A value at an FSUIPC offset; Process fills it in the simulator's own units.</summary>
    Public Class Offset(Of T)
        Implements IOffset
        Private ReadOnly OffsetAddress As Integer
        Public Value As T

        Public Sub New(address As Integer)
            OffsetAddress = address
            SyncLock FSUIPCConnection.Registered
                FSUIPCConnection.Registered.Add(Me)
            End SyncLock
        End Sub

        Friend ReadOnly Property Address As Integer Implements IOffset.Address
            Get
                Return OffsetAddress
            End Get
        End Property

        Friend Sub SetRaw(raw As Object) Implements IOffset.SetRaw
            Value = CType(Convert.ChangeType(raw, GetType(T), CultureInfo.InvariantCulture), T)
        End Sub
    End Class

    Public NotInheritable Class FSUIPCConnection
        Friend Shared ReadOnly Registered As New List(Of IOffset)
        Private Shared IsOpen As Boolean
        Private Shared Latitude, Longitude, MagneticVariation As Double

        ''' <summary>Connects to the simulator: here, reads the stand-in's aircraft position.</summary>
        Public Shared Sub Open()
            Dim Position As String = Environment.GetEnvironmentVariable("FSUIPC_STANDIN_POSITION")
            If String.IsNullOrEmpty(Position) Then Throw New InvalidOperationException("FSUIPC cannot connect: no flight simulator is running.")
            Dim Parts() As String = Position.Split(","c)
            Latitude = Double.Parse(Parts(0), CultureInfo.InvariantCulture)
            Longitude = Double.Parse(Parts(1), CultureInfo.InvariantCulture)
            MagneticVariation = Double.Parse(Parts(2), CultureInfo.InvariantCulture)
            IsOpen = True
        End Sub

        ''' <summary>
        ''' Writes the position into the registered offsets in FSUIPC's units: latitude at 0x560
        ''' in units of 90 / (10001750 * 65536 * 65536) degrees, longitude at 0x568 in units of
        ''' 360 / 65536^4 degrees, and magnetic variation at 0x2A0 as a 16-bit value in units of
        ''' 360 / 65536 degrees.
        ''' </summary>
        Public Shared Sub Process()
            If Not IsOpen Then Throw New InvalidOperationException("FSUIPC is not open.")
            SyncLock Registered
                For Each Item As IOffset In Registered
                    Select Case Item.Address
                        Case &H560
                            Item.SetRaw(CLng(Latitude * 10001750.0 * 65536.0 * 65536.0 / 90.0))
                        Case &H568
                            Item.SetRaw(CLng(Longitude / 360.0 * 65536.0 * 65536.0 * 65536.0 * 65536.0))
                        Case &H2A0
                            Item.SetRaw(CInt(Math.Round(MagneticVariation * 65536.0 / 360.0)) And &HFFFF)
                    End Select
                Next
            End SyncLock
        End Sub

        Public Shared Sub Close()
            IsOpen = False
        End Sub
    End Class

End Namespace
