''' <summary>
''' Each job of the main window, run against the sign stand-in on a loopback port.
''' </summary>
Public Class SignCommandTests
    Implements IDisposable

    Private ReadOnly oSign As New StringWriter
    Private ReadOnly iPort As Short = StartSign(oSign)
    Private ReadOnly oMain As New V15DigitControl

    Public Sub Dispose() Implements IDisposable.Dispose
        If oMain.btnDisconnect.Enabled Then Click(oMain.btnDisconnect)
        oMain.Dispose()
    End Sub

    Private ReadOnly Property SignLines As String()
        Get
            Return oSign.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
        End Get
    End Property

    <Fact>
    Public Sub ConnectEnablesDisconnectAndCommands()
        Assert.Equal("", ConnectRemote(oMain, "1", iPort))
        Assert.False(oMain.btnConnect.Enabled)
        Assert.True(oMain.btnDisconnect.Enabled)
        Assert.All(CommandButtons(oMain), Sub(b) Assert.True(b.Enabled))
    End Sub

    <Fact>
    Public Sub SendMessageStoresMsgWithTimeAndText()
        ConnectRemote(oMain, "1", iPort)
        Assert.Equal("", Click(oMain.btnSendMsg))
        Dim oLine = Text.RegularExpressions.Regex.Match(SignLines.Single(), "^display 1 stores MSG at (.{19}): (.*)$")
        Assert.True(oLine.Success, SignLines.Single())
        ' The stored time must be within the last minute, so it is the time of the click.
        Assert.InRange(Date.Parse(oLine.Groups(1).Value), Now.AddMinutes(-1), Now)
        ' Control bytes come out as their two hex digits in angle brackets, so the message's
        ' control characters can be compared as plain text.
        Assert.Equal("<0C>010<02>0101<1B>C1C<1B>M1234<1B>M<03><03>", oLine.Groups(2).Value)
    End Sub

    <Fact>
    Public Sub RunMessageRunsMsg()
        ConnectRemote(oMain, "1", iPort)
        Assert.Equal("", Click(oMain.btnRunMsg))
        Assert.Equal({"display 1 runs MSG (0, True)"}, SignLines)
    End Sub

    <Fact>
    Public Sub BlankSignBlanks()
        ConnectRemote(oMain, "1", iPort)
        Assert.Equal("", Click(oMain.btnBlank))
        Assert.Equal({"display 1 blanks"}, SignLines)
    End Sub

    <Fact>
    Public Sub TestPatternRunsThenStops()
        ConnectRemote(oMain, "1", iPort)
        Assert.Equal("", Click(oMain.btnTestPattern))
        ' The same button toggles: its text changes after the run pattern, and the second click
        ' sends the stop pattern.
        Assert.Equal("Stop Test Patterns", oMain.btnTestPattern.Text)
        Assert.Equal("", Click(oMain.btnTestPattern))
        Assert.Equal("Run Test Pattern", oMain.btnTestPattern.Text)
        Assert.Equal({"display 1 test pattern MD_RUN_PATTERN", "display 1 test pattern MD_STOP_PATTERN"}, SignLines)
    End Sub

    <Fact>
    Public Sub DimAndBrightSetManualLevels()
        ConnectRemote(oMain, "1", iPort)
        Assert.Equal("", Click(oMain.btnDim))
        Assert.Equal({"display 1 dimming DIM_MANUAL level 9"}, SignLines)
        Assert.Equal("", Click(oMain.btnBright))
        ' Dim sends level 9 and Bright level 1; Last is used because the log now holds both
        ' frames.
        Assert.Equal("display 1 dimming DIM_MANUAL level 1", SignLines.Last())
    End Sub

    <Fact>
    Public Sub DisconnectStopsCommandsUntilConnectAgain()
        ConnectRemote(oMain, "1", iPort)
        Assert.Equal("", Click(oMain.btnDisconnect))
        Assert.True(oMain.btnConnect.Enabled)
        Assert.False(oMain.btnDisconnect.Enabled)
        Assert.Equal("There was an error.  The error is : Not connected to the sign.", Click(oMain.btnBlank))
        Assert.Empty(SignLines)

        Assert.Equal("", Click(oMain.btnConnect))
        Click(oMain.btnBlank)
        Assert.Equal({"display 1 blanks"}, SignLines)
    End Sub

    <Fact>
    Public Sub DirectNetworkWithoutSerialPortShowsError()
        oMain.Show()
        Click(oMain.btnNetSetup)
        Setup.txtDisplayAddress.Text = "1"
        ' The test counts on the machine having no COM50, so opening the serial port fails.
        Setup.cmbCOM.Text = "50"
        Setup.cmbBaud.Text = "9600"
        Click(Setup.btnOK)
        oMain.radioDirect.Checked = True
        Assert.Equal("There was an error.  The error is : The port or socket could not be opened.", Click(oMain.btnConnect))
        Assert.True(oMain.btnConnect.Enabled)
        Assert.All(CommandButtons(oMain), Sub(b) Assert.False(b.Enabled))
    End Sub

    <Fact>
    Public Sub BadDisplayAddressConnectsNothing()
        ' 256 is one past the largest Byte, the type of a frame's display address.
        For Each sAddress As String In {"", "256"}
            Assert.Equal("Please enter a valid display address.", ConnectRemote(oMain, sAddress, iPort))
            Assert.True(oMain.btnConnect.Enabled)
            Assert.False(oMain.btnDisconnect.Enabled)
        Next
    End Sub

    <Fact>
    Public Sub BadSocketPortOrComPortConnectsNothing()
        ConnectRemote(oMain, "1", iPort)
        Click(oMain.btnDisconnect)
        ' 40000 is above 32767, the largest Short, the type the socket port is kept in.
        Setup.txtSocketPort.Text = "40000"
        Assert.Equal("Please enter a valid socket port.", Click(oMain.btnConnect))
        oMain.radioDirect.Checked = True
        Setup.cmbCOM.Text = ""
        Assert.Equal("Please enter a valid COM port and baud rate.", Click(oMain.btnConnect))
        Assert.False(oMain.btnDisconnect.Enabled)
    End Sub

    <Fact>
    Public Sub PortWithoutSignShowsError()
        ' Binding and releasing the next port leaves nothing listening there, so connecting to it
        ' fails.
        Dim oFree As New TcpListener(IPAddress.Loopback, iPort + 1)
        oFree.Start()
        oFree.Stop()
        Assert.Equal("There was an error.  The error is : The port or socket could not be opened.", ConnectRemote(oMain, "1", iPort + 1))
        Assert.True(oMain.btnConnect.Enabled)
        Assert.All(CommandButtons(oMain), Sub(b) Assert.False(b.Enabled))
    End Sub
End Class
