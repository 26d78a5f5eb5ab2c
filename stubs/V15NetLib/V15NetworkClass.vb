' Replacement for the sign maker's V15NetLib library, which can't be had here: only the members
' that V15DigitControl calls, doing the real work over a serial port or a TCP socket.
'
' Each Mdc* call writes one frame on the open link and waits for the display's one-byte answer,
' acknowledge (&H06) or refuse (&H15). A frame is:
'   SOH (&H01), display address, command letter, payload length (2 bytes, high byte first), payload
' and the payload of each command is:
'   "S" store message: name length (1 byte), name, time as 14 digits yyyyMMddHHmmss, message text
'   "R" run message:   name length (1 byte), name, the Integer (4 bytes, high byte first),
'                      the Boolean (1 byte, 1 for True)
'   "B" blank display: nothing
'   "T" test pattern:  MdcDisplayTestPattern value (1 byte)
'   "D" set dimming:   DimmingType value (1 byte), level (4 bytes, high byte first)
' Names and texts go byte for byte (ISO-8859-1), control characters included.

Public Enum V15NetError
    NO_ERROR
    NOT_CONFIGURED
    BAD_IP_ADDRESS
    NOT_CONNECTED
    OPEN_FAILED
    NO_ANSWER
    LINK_CLOSED
    REFUSED
End Enum

Public Enum MdcDisplayTestPattern
    MD_RUN_PATTERN
    MD_STOP_PATTERN
End Enum

Public Enum DimmingType
    DIM_MANUAL
End Enum

Public Class V15NetworkClass
    Private Const DIRECT_TIMEOUT As Integer = 1000 'ms to wait for an answer on a direct link
    Private Const ACK As Integer = 6
    Private Shared ReadOnly oLatin1 As Encoding = Encoding.GetEncoding(28591)

    Private bConfigured As Boolean
    Private bDirect As Boolean
    Private sCOMPort As Short
    Private iBaudRate As Integer
    Private oAddress As IPAddress
    Private iSocketPort As Short
    Private iTimeout As Integer
    Private oSerial As SerialPort
    Private oClient As TcpClient
    Private oStream As Stream

    Public Function ConfigureDirect(ByVal sCOM As Short, ByVal iBaud As Integer) As V15NetError
        sCOMPort = sCOM
        iBaudRate = iBaud
        iTimeout = DIRECT_TIMEOUT
        bDirect = True
        bConfigured = True
        Return V15NetError.NO_ERROR
    End Function

    Public Function ConfigureRemote(ByVal sIPAddress As String, ByVal iPort As Short, ByVal iTimeoutMs As Integer) As V15NetError
        If Not IPAddress.TryParse(sIPAddress, oAddress) Then Return V15NetError.BAD_IP_ADDRESS
        iSocketPort = iPort
        iTimeout = iTimeoutMs
        bDirect = False
        bConfigured = True
        Return V15NetError.NO_ERROR
    End Function

    Public Function Connect() As V15NetError
        If Not bConfigured Then Return V15NetError.NOT_CONFIGURED
        CloseLink()
        Try
            If bDirect Then
                oSerial = New SerialPort("COM" & sCOMPort, iBaudRate)
                oSerial.Open()
                oStream = oSerial.BaseStream
            Else
                oClient = New TcpClient(oAddress.AddressFamily)
                If Not oClient.ConnectAsync(oAddress, iSocketPort).Wait(iTimeout) Then Throw New TimeoutException()
                oStream = oClient.GetStream()
            End If
            oStream.ReadTimeout = iTimeout
        Catch ex As Exception
            CloseLink()
            Return V15NetError.OPEN_FAILED
        End Try
        Return V15NetError.NO_ERROR
    End Function

    Public Function Disconnect() As V15NetError
        If oStream Is Nothing Then Return V15NetError.NOT_CONNECTED
        CloseLink()
        Return V15NetError.NO_ERROR
    End Function

    Public Function MdcSendMessage(ByVal byAddress As Byte, ByVal sName As String, ByVal dtTime As Date, ByVal sText As String) As V15NetError
        Return Send(byAddress, "S"c, NameBytes(sName), oLatin1.GetBytes(dtTime.ToString("yyyyMMddHHmmss", Globalization.CultureInfo.InvariantCulture)), oLatin1.GetBytes(sText))
    End Function

    Public Function MdcRunMessage(ByVal byAddress As Byte, ByVal sName As String, ByVal iValue As Integer, ByVal bFlag As Boolean) As V15NetError
        Return Send(byAddress, "R"c, NameBytes(sName), NumberBytes(iValue), New Byte() {If(bFlag, 1, 0)})
    End Function

    Public Function MdcBlankDisplay(ByVal byAddress As Byte) As V15NetError
        Return Send(byAddress, "B"c)
    End Function

    Public Function MdcTestPattern(ByVal byAddress As Byte, ByVal ePattern As MdcDisplayTestPattern) As V15NetError
        Return Send(byAddress, "T"c, New Byte() {ePattern})
    End Function

    Public Function MdcSetDimming(ByVal byAddress As Byte, ByVal eType As DimmingType, ByVal iLevel As Integer) As V15NetError
        Return Send(byAddress, "D"c, New Byte() {eType}, NumberBytes(iLevel))
    End Function

    Private Function Send(ByVal byAddress As Byte, ByVal cCommand As Char, ByVal ParamArray aFields As Byte()()) As V15NetError
        If oStream Is Nothing Then Return V15NetError.NOT_CONNECTED
        Dim aPayload As Byte() = aFields.SelectMany(Function(a) a).ToArray()
        Dim aFrame As Byte() = New Byte() {1, byAddress, AscW(cCommand), aPayload.Length \ 256, aPayload.Length Mod 256}.Concat(aPayload).ToArray()
        Try
            oStream.Write(aFrame, 0, aFrame.Length)
            Select Case oStream.ReadByte()
                Case ACK : Return V15NetError.NO_ERROR
                Case -1 : Return V15NetError.LINK_CLOSED
                Case Else : Return V15NetError.REFUSED
            End Select
        Catch ex As TimeoutException
            Return V15NetError.NO_ANSWER
        Catch ex As IOException
            ' a socket's read timeout is TimedOut on Windows and WouldBlock under Mono
            Dim oSocketError = TryCast(ex.InnerException, SocketException)
            If oSocketError IsNot Nothing AndAlso (oSocketError.SocketErrorCode = SocketError.TimedOut OrElse oSocketError.SocketErrorCode = SocketError.WouldBlock) Then Return V15NetError.NO_ANSWER
            Return V15NetError.LINK_CLOSED
        End Try
    End Function

    Private Sub CloseLink()
        If oSerial IsNot Nothing Then oSerial.Close()
        If oClient IsNot Nothing Then oClient.Close()
        oSerial = Nothing
        oClient = Nothing
        oStream = Nothing
    End Sub

    Private Shared Function NameBytes(ByVal sName As String) As Byte()
        Return New Byte() {sName.Length}.Concat(oLatin1.GetBytes(sName)).ToArray()
    End Function

    Private Shared Function NumberBytes(ByVal iValue As Integer) As Byte()
        Return BitConverter.GetBytes(IPAddress.HostToNetworkOrder(iValue))
    End Function
End Class
