Imports System.IO.Ports

''' <summary>
''' Serielle Schnittstelle für den Datenimport der Messgeräte, auf System.IO.Ports.SerialPort.
''' Anschluss n ist "COM" &amp; n.
''' </summary>
Public Class Rs232

    ''' <summary>
    ''' Each value equals the matching System.IO.Ports.Parity member (None 0, Odd 1, Even 2, Mark
    ''' 3), which lets Open cast it directly.
    ''' </summary>
    Public Enum DataParity
        Parity_None = 0
        Pariti_Odd = 1
        Parity_Even = 2
        Parity_Mark = 3
    End Enum

    ''' <summary>
    ''' 1 and 2 equal StopBits.One and StopBits.Two, which lets Open cast directly; StopBits.None
    ''' and OnePointFive cannot be chosen through this enum.
    ''' </summary>
    Public Enum DataStopBit
        StopBit_1 = 1
        StopBit_2 = 2
    End Enum

    Private mPort As SerialPort
    ''' <summary>
    ''' Starts empty so InputStream never returns Nothing before the first Read; a Read that returns
    ''' -1 leaves the previous data in place.
    ''' </summary>
    Private mInputStream As Byte() = New Byte() {}

    Public Sub Open(ByVal Port As Integer, ByVal BaudRate As Integer, ByVal DataBit As Integer, _
                    ByVal Parity As DataParity, ByVal StopBit As DataStopBit, ByVal BufferSize As Integer)
        ' Releases any port this object already holds before the new one is created, so calling
        ' Open twice is allowed; Port 3 gives "COM3".
        Close()
        mPort = New SerialPort("COM" & Port, BaudRate, CType(Parity, System.IO.Ports.Parity), DataBit, CType(StopBit, StopBits))
        mPort.ReadBufferSize = BufferSize
        mPort.WriteBufferSize = BufferSize
        mPort.Open()
    End Sub

    Public Sub Close()
        If IsOpen() Then mPort.Close()
        mPort = Nothing
    End Sub

    Public Function IsOpen() As Boolean
        Return mPort IsNot Nothing AndAlso mPort.IsOpen
    End Function

    ''' <summary>Liest bis zu Bytes Zeichen nach InputStream; -1, wenn nichts anliegt.</summary>
    Public Function Read(ByVal Bytes As Integer) As Integer
        ' -1 means "closed or nothing waiting", which keeps it apart from a real byte count.
        If Not IsOpen() OrElse mPort.BytesToRead = 0 Then Return -1
        Dim buffer(Bytes - 1) As Byte
        Dim count As Integer = mPort.Read(buffer, 0, Bytes)
        ' SerialPort.Read can return fewer than Bytes, so the array is cut to the bytes actually
        ' read; Bytes 64 with count 10 leaves indices 0 to 9.
        ReDim Preserve buffer(count - 1)
        mInputStream = buffer
        Return count
    End Function

    Public ReadOnly Property InputStream() As Byte()
        Get
            Return mInputStream
        End Get
    End Property

    Public Sub Write(ByVal Buffer As Byte())
        mPort.Write(Buffer, 0, Buffer.Length)
    End Sub

End Class
