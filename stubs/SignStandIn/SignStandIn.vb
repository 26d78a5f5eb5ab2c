' Stand-in for the sign, which doesn't exist here. It listens on 127.0.0.1 at the port given as its
' argument (3001 where none is given), serves one connection after another, reads the frames that
' stubs/V15NetLib writes (described at the top of V15NetworkClass.vb), prints one line for each
' and answers it with acknowledge, or with refuse for a frame that it can't read.
Public Module SignStandIn
    Private Const ACK As Byte = 6
    Private Const NAK As Byte = &H15
    Private ReadOnly oLatin1 As Encoding = Encoding.GetEncoding(28591)

    Sub Main(ByVal args As String())
        Dim iPort As Integer = If(args.Length > 0, CInt(args(0)), 3001)
        Dim oListener As New TcpListener(IPAddress.Loopback, iPort)
        oListener.Start()
        Console.WriteLine("Sign stand-in listening on 127.0.0.1:" & iPort)
        Serve(oListener, Console.Out)
    End Sub

    ''' <summary>
    ''' Serves the connections that come to the started listener, one after another, for ever.
    ''' </summary>
    Public Sub Serve(ByVal oListener As TcpListener, ByVal oOut As TextWriter)
        Do
            Using oClient As TcpClient = oListener.AcceptTcpClient()
                Dim oStream As NetworkStream = oClient.GetStream()
                Try
                    Do
                        Dim aHead As Byte() = ReadBytes(oStream, 5)
                        If aHead Is Nothing Then Exit Do
                        Dim aPayload As Byte() = If(aHead(0) = 1, ReadBytes(oStream, aHead(3) * 256 + aHead(4)), New Byte() {})
                        If aPayload Is Nothing Then Exit Do
                        Dim sLine As String = If(aHead(0) = 1, Describe(aHead(2), aPayload), Nothing)
                        oOut.WriteLine(If(sLine Is Nothing, "refused a frame that can't be read", "display " & aHead(1) & " " & sLine))
                        oOut.Flush()
                        oStream.WriteByte(If(sLine Is Nothing, NAK, ACK))
                    Loop
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub

    ''' <summary>
    ''' Reads exactly iCount bytes, or gives Nothing when the link closes first.
    ''' </summary>
    Private Function ReadBytes(ByVal oStream As Stream, ByVal iCount As Integer) As Byte()
        Dim aBytes(iCount - 1) As Byte
        Dim iRead As Integer = 0
        While iRead < iCount
            Dim iNow As Integer = oStream.Read(aBytes, iRead, iCount - iRead)
            If iNow = 0 Then Return Nothing
            iRead += iNow
        End While
        Return aBytes
    End Function

    ''' <summary>
    ''' Tells what a command does, or gives Nothing when its payload doesn't fit it.
    ''' </summary>
    Private Function Describe(ByVal byCommand As Byte, ByVal a As Byte()) As String
        Try
            Select Case ChrW(byCommand)
                Case "S"c
                    Dim iText As Integer = 1 + a(0) + 14
                    Dim dtTime As Date = Date.ParseExact(oLatin1.GetString(a, 1 + a(0), 14), "yyyyMMddHHmmss", Globalization.CultureInfo.InvariantCulture)
                    Return "stores " & Visible(a, 1, a(0)) & " at " & dtTime.ToString("yyyy-MM-dd HH:mm:ss") & ": " & Visible(a, iText, a.Length - iText)
                Case "R"c
                    If a.Length = 1 + a(0) + 5 Then Return "runs " & Visible(a, 1, a(0)) & " (" & Number(a, 1 + a(0)) & ", " & (a(a.Length - 1) <> 0) & ")"
                Case "B"c
                    If a.Length = 0 Then Return "blanks"
                Case "T"c
                    If a.Length = 1 Then Return "test pattern " & CType(a(0), MdcDisplayTestPattern).ToString()
                Case "D"c
                    If a.Length = 5 Then Return "dimming " & CType(a(0), DimmingType).ToString() & " level " & Number(a, 1)
            End Select
        Catch ex As Exception
            ' a payload too short for its fields, or a time that doesn't parse
        End Try
        Return Nothing
    End Function

    Private Function Number(ByVal a As Byte(), ByVal iStart As Integer) As Integer
        Return IPAddress.NetworkToHostOrder(BitConverter.ToInt32(a, iStart))
    End Function

    ''' <summary>
    ''' Gives the text of the bytes, with each control character shown as its code, such as &lt;0C&gt;.
    ''' </summary>
    Private Function Visible(ByVal a As Byte(), ByVal iStart As Integer, ByVal iCount As Integer) As String
        Dim sb As New StringBuilder
        For i As Integer = iStart To iStart + iCount - 1
            sb.Append(If(a(i) < 32 OrElse a(i) = 127, "<" & a(i).ToString("X2") & ">", ChrW(a(i)).ToString()))
        Next
        Return sb.ToString()
    End Function
End Module
