''' <summary>
''' Checks the main window and its Network Setup form with no sign attached: which buttons start
''' enabled, what the COM and baud lists hold, and that OK refuses an empty display address while
''' Cancel hides the form. Each test shows its own window, but Setup is the program's one shared
''' form, so the tests run one at a time.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub OpensWithOnlyNetworkSetupAndConnectEnabled()
        Using oMain As New V15DigitControl
            oMain.Show()
            Assert.Equal("V15Digit Control", oMain.Text)
            Assert.True(oMain.btnNetSetup.Enabled)
            Assert.True(oMain.btnConnect.Enabled)
            Assert.False(oMain.btnDisconnect.Enabled)
            Assert.All(CommandButtons(oMain), Sub(b) Assert.False(b.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub NetworkSetupFillsComPortsAndBaudRates()
        Using oMain As New V15DigitControl
            oMain.Show()
            Click(oMain.btnNetSetup)
            Assert.True(Setup.Visible)
            Assert.Equal(Enumerable.Range(1, 50).Cast(Of Object), Setup.cmbCOM.Items.Cast(Of Object))
            Assert.Equal({"1200", "2400", "4800", "9600", "14400", "19200", "28800", "38400", "57600", "115200"}, Setup.cmbBaud.Items.Cast(Of String))
            Click(Setup.btnCancel)
        End Using
    End Sub

    <Fact>
    Public Sub NetworkSetupOkNeedsDisplayAddressAndCancelHides()
        Using oMain As New V15DigitControl
            oMain.Show()
            Click(oMain.btnNetSetup)
            Setup.txtDisplayAddress.Text = ""
            ' Click gives back the text of the box that OK opened, and the form stays visible
            ' because the empty address was refused.
            Assert.Equal("Display address needs to be set before you are able to connect to a display.", Click(Setup.btnOK))
            Assert.True(Setup.Visible)
            Setup.txtDisplayAddress.Text = "1"
            Assert.Equal("", Click(Setup.btnOK))
            Assert.False(Setup.Visible)
            Click(oMain.btnNetSetup)
            Click(Setup.btnCancel)
            Assert.False(Setup.Visible)
        End Using
    End Sub
End Class
