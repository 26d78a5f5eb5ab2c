' Drives a sign through V15NetLib from a Windows form, using one shared V15NetworkClass instance.
' The connect handler reads the display address and either serial settings (COM port and baud) or
' socket settings (IP address and port) from the NetworkProperties form. It configures the
' connection, connects, and only then enables the command buttons. Every command handler sends to
' the display address captured at connect time, stores the result in iError, and reports anything
' other than NO_ERROR as text from ShowError.
Imports V15NetLib

Public Class V15DigitControl
    ''' <summary>
    ''' Holds only the result of the latest library call; each handler overwrites it before checking
    ''' it, so no value carries over from one click to the next.
    ''' </summary>
    Private iError As V15NetError
    ''' <summary>
    ''' Set at the start of btnConnect_Click, and every command handler sends to it, so editing the
    ''' address box later has no effect until Connect is clicked again.
    ''' </summary>
    Private byDispAddr As Byte 'display address
    ''' <summary>
    ''' Shared by all handlers; it has to be configured and connected in btnConnect_Click before the
    ''' command buttons are enabled and their calls can run.
    ''' </summary>
    Private iNet As New V15NetworkClass 'Creates a new version of "V15Net" instance

    ''' <summary>
    ''' Shows the settings form without waiting for it; btnConnect_Click reads that form's controls
    ''' directly, so values typed there are used on the next Connect click.
    ''' </summary>
    Private Sub btnNetSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNetSetup.Click
        'Get socket and port settings here
        NetworkProperties.Show()
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        Dim sIPAddress As String = ""
        Dim sCOM As Short = 0
        Dim iPort As Short = 0
        Dim iBaud As Integer = 0

        Try
            ' Convert.ToByte accepts only whole numbers from 0 to 255. Text such as "300", "-1" or
            ' an empty box throws, and the handler leaves before any configure call.
            byDispAddr = Convert.ToByte(NetworkProperties.txtDisplayAddress.Text)
        Catch ex As Exception
            MessageBox.Show("Please enter a valid display address.")
            Exit Sub
        End Try

        ' A checked radioDirect selects the serial path; any other state takes the socket path.
        If radioDirect.Checked = True Then
            '  Directly connected, enter in baud and com port here

            Try
                ' Both values must parse before anything is configured, so a valid COM port with
                ' an unreadable baud rate still stops here.
                sCOM = Convert.ToInt16(NetworkProperties.cmbCOM.Text)
                iBaud = Convert.ToInt32(NetworkProperties.cmbBaud.Text)
            Catch ex As Exception
                MessageBox.Show("Please enter a valid COM port and baud rate.")
                Exit Sub
            End Try

            ' Configure has to succeed before Connect is tried. If either call fails, the handler
            ' exits and leaves every button as it was.
            iError = iNet.ConfigureDirect(sCOM, iBaud)
            If Not (iError = V15NetError.NO_ERROR) Then
                MessageBox.Show("There was an error.  The error is : " & ShowError(iError), _
                        "V15DigitControl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            iError = iNet.Connect()
            If Not (iError = V15NetError.NO_ERROR) Then
                MessageBox.Show("There was an error.  The error is : " & ShowError(iError), _
                        "V15DigitControl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            'Disable btnConnect and Enable btnDisconnect
            btnConnect.Enabled = False
            ' The command buttons become usable only after Connect has returned NO_ERROR.
            btnDisconnect.Enabled = True
            btnBlank.Enabled = True
            btnBright.Enabled = True
            btnDim.Enabled = True
            btnSendMsg.Enabled = True
            btnRunMsg.Enabled = True
            btnTestPattern.Enabled = True

        Else
            'Connection through the network
            ' 1. entrer the IP address and the port number here
            sIPAddress = NetworkProperties.txtIPAddress.Text
            Try
                ' Convert.ToInt16 only takes values from -32768 to 32767, so port text such as
                ' "40000" overflows and ends here with the socket port message.
                iPort = Convert.ToInt16(NetworkProperties.txtSocketPort.Text)
            Catch ex As Exception
                MessageBox.Show("Please enter a valid socket port.")
                Exit Sub
            End Try

            ' Same configure-then-connect order as the serial branch, with the value 1000 handed
            ' to ConfigureRemote.
            iError = iNet.ConfigureRemote(sIPAddress, iPort, 1000)
            If Not (iError = V15NetError.NO_ERROR) Then
                MessageBox.Show("There was an error.  The error is : " & ShowError(iError), _
                        "V15DigitControl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            iError = iNet.Connect()
            If Not (iError = V15NetError.NO_ERROR) Then
                MessageBox.Show("There was an error.  The error is : " & ShowError(iError), _
                        "V15DigitControl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            'Disable btnConnect and Enable btnDisconnect
            btnConnect.Enabled = False
            btnDisconnect.Enabled = True
            btnBlank.Enabled = True
            btnBright.Enabled = True
            btnDim.Enabled = True
            btnSendMsg.Enabled = True
            btnRunMsg.Enabled = True
            btnTestPattern.Enabled = True

        End If

    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click

        ' On failure the buttons stay as they are; on success only Connect and Disconnect swap
        ' their enabled states.
        iError = iNet.Disconnect()
        If Not (iError = V15NetError.NO_ERROR) Then
            MessageBox.Show("There was an error.  The error is : " & ShowError(iError), _
                   "V15DigitControl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            btnDisconnect.Enabled = False
            btnConnect.Enabled = True
            Exit Sub
        End If

    End Sub

    Private Sub btnSendMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendMsg.Click

        Dim strMsg As String

        ' The message is built from control characters and literal text in a fixed order and sent
        ' as-is, so changing any piece, its order or the count of characters changes what the
        ' display receives.
        strMsg = Chr(12)
        strMsg += "010"
        strMsg += Chr(2)
        strMsg += "0101"
        strMsg += Chr(27)
        strMsg += "C1C"
        strMsg += Chr(27)
        strMsg += "M"
        strMsg += "1234"
        strMsg += Chr(27)
        strMsg += "M"
        strMsg += Chr(3)
        strMsg += Chr(3)

        ' Sent under the name "MSG" with the current time; btnRunMsg_Click uses the same name, so
        ' the two strings must stay in step.
        iError = iNet.MdcSendMessage(byDispAddr, "MSG", Now, strMsg)
        If Not (iError = V15NetError.NO_ERROR) Then
            MessageBox.Show("There was an error.  The error is : " & ShowError(iError), _
                   "V15DigitControl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub btnRunMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunMsg.Click

        ' Refers to the same "MSG" name that btnSendMsg_Click sends under, so renaming one means
        ' renaming the other.
        iError = iNet.MdcRunMessage(byDispAddr, "MSG", 0, True)
        If Not (iError = V15NetError.NO_ERROR) Then
            MessageBox.Show("There was an error.  The error is : " & ShowError(iError), _
                   "V15DigitControl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub btnBlank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlank.Click

        iError = iNet.MdcBlankDisplay(byDispAddr)
        If Not (iError = V15NetError.NO_ERROR) Then
            MessageBox.Show("There was an error.  The error is : " & ShowError(iError), _
                   "V15DigitControl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub btnTestPattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestPattern.Click

        ' The button caption acts as the toggle state. Only the exact text "Run Test Pattern"
        ' starts the pattern; any other caption, including "Stop Test Patterns", sends the stop
        ' request, and the caption is flipped after the call.
        If btnTestPattern.Text = "Run Test Pattern" Then
            iError = iNet.MdcTestPattern(byDispAddr, MdcDisplayTestPattern.MD_RUN_PATTERN)
            btnTestPattern.Text = "Stop Test Patterns"
        Else
            iError = iNet.MdcTestPattern(byDispAddr, MdcDisplayTestPattern.MD_STOP_PATTERN)
            btnTestPattern.Text = "Run Test Pattern"
        End If
        If Not (iError = V15NetError.NO_ERROR) Then
            MessageBox.Show("There was an error.  The error is : " & ShowError(iError), _
                   "V15DigitControl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub btnDim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDim.Click

        ' The Dim and Bright handlers differ only in the manual level passed: 9 here and 1 in
        ' btnBright_Click.
        iError = iNet.MdcSetDimming(byDispAddr, DimmingType.DIM_MANUAL, 9)
        If Not (iError = V15NetError.NO_ERROR) Then
            MessageBox.Show("There was an error.  The error is : " & ShowError(iError), _
                   "V15DigitControl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub btnBright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBright.Click

        iError = iNet.MdcSetDimming(byDispAddr, DimmingType.DIM_MANUAL, 1)
        iError = iNet.MdcSetDimming(byDispAddr, DimmingType.DIM_MANUAL, 1)
        If Not (iError = V15NetError.NO_ERROR) Then
            MessageBox.Show("There was an error.  The error is : " & ShowError(iError), _
                   "V15DigitControl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


    End Sub

    ''' <summary>
    ''' This gives a short plain description of an error code that the library returns.
    ''' </summary>
    Private Function ShowError(ByVal iErr As V15NetError) As String
        ' Codes not listed fall to Enum.ToString, which returns the member name for other defined
        ' values (NO_ERROR gives "NO_ERROR"), or the plain number if iErr is not a defined member.
        Select Case iErr
            Case V15NetError.NOT_CONFIGURED : Return "The connection is not configured."
            Case V15NetError.BAD_IP_ADDRESS : Return "The IP address is not valid."
            Case V15NetError.NOT_CONNECTED : Return "Not connected to the sign."
            Case V15NetError.OPEN_FAILED : Return "The port or socket could not be opened."
            Case V15NetError.NO_ANSWER : Return "The sign did not answer in time."
            Case V15NetError.LINK_CLOSED : Return "The connection was closed."
            Case V15NetError.REFUSED : Return "The sign refused the command."
            Case Else : Return iErr.ToString()
        End Select
    End Function
End Class
