Imports System.IO.Ports

''' <summary>
''' Serial port of the Art.1249B interface on System.IO.Ports.SerialPort; port n is "COM" &amp; n.
''' Characters travel as single bytes (codes 0 to 255) both ways. A Read that does not get its
''' bytes within Timeout, or reads a closed port, returns -1 and sets PublicVar.timeoutPort, which
''' ends the callers' wait loops. TxCompleted is raised when each Write has been handed to the port.
''' </summary>
Public Class Rs232

    Public Enum DataParity
        Parity_None = Parity.None
    End Enum

    Public Enum DataStopBit
        StopBit_1 = StopBits.One
    End Enum

    Public Event TxCompleted(ByVal source As Rs232)

    Private mPort As SerialPort
    Private mInput() As Byte = New Byte() {}

    ''' <summary>Receive timeout in milliseconds.</summary>
    Public Property Timeout() As Integer = 500

    Public Sub Open(ByVal port As Integer, ByVal baudRate As Integer, ByVal dataBits As Integer, ByVal parity As DataParity, ByVal stopBit As DataStopBit, ByVal bufferSize As Integer)
        Close()
        mPort = New SerialPort("COM" & port, baudRate, CType(parity, Parity), dataBits, CType(stopBit, StopBits))
        mPort.ReadBufferSize = bufferSize
        mPort.WriteBufferSize = bufferSize
        mPort.Open()
    End Sub

    Public Sub Close()
        If mPort IsNot Nothing Then
            If mPort.IsOpen Then mPort.Close()
            mPort = Nothing
        End If
    End Sub

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return mPort IsNot Nothing AndAlso mPort.IsOpen
        End Get
    End Property

    Public Property Rts() As Boolean
        Get
            Return mPort.RtsEnable
        End Get
        Set(ByVal value As Boolean)
            If IsOpen Then mPort.RtsEnable = value
        End Set
    End Property

    ''' <summary>The bytes of the last successful Read.</summary>
    Public ReadOnly Property InputStream() As Byte()
        Get
            Return mInput
        End Get
    End Property

    Public ReadOnly Property InputStreamString() As String
        Get
            Dim sb As New System.Text.StringBuilder(mInput.Length)
            For Each b As Byte In mInput
                sb.Append(ChrW(b))
            Next
            Return sb.ToString()
        End Get
    End Property

    ''' <summary>
    ''' Waits up to Timeout ms for count bytes. Returns count with the bytes in InputStream, or -1
    ''' with timeoutPort set when they did not all come.
    ''' </summary>
    Public Function Read(ByVal count As Integer) As Integer
        Dim buffer(count - 1) As Byte
        Dim got As Integer = 0
        Dim watch As Stopwatch = Stopwatch.StartNew()
        While got < count
            If Not IsOpen Then
                PublicVar.timeoutPort = True
                Return -1
            ElseIf mPort.BytesToRead > 0 Then
                got += mPort.Read(buffer, got, Math.Min(count - got, mPort.BytesToRead))
            ElseIf watch.ElapsedMilliseconds >= Timeout Then
                PublicVar.timeoutPort = True
                Return -1
            Else
                Threading.Thread.Sleep(1)
            End If
        End While
        mInput = buffer
        Return count
    End Function

    Public Sub Write(ByVal data As String)
        Dim buffer(data.Length - 1) As Byte
        For i As Integer = 0 To data.Length - 1
            buffer(i) = CByte(AscW(data(i)) And &HFF)
        Next
        mPort.Write(buffer, 0, buffer.Length)
        RaiseEvent TxCompleted(Me)
    End Sub

    Public Sub ClearInputBuffer()
        If IsOpen Then mPort.DiscardInBuffer()
    End Sub

End Class
