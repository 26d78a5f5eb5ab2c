<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' This drives the program's forms as a user would: it clicks their buttons, reads and closes the
''' message boxes that the clicks open, and starts the sign stand-in on a loopback port.
''' </summary>
Friend Module FormDriver

    ''' <summary>
    ''' This clicks the button and gives the text of the message box that the click opened, or "".
    ''' </summary>
    Function Click(ByVal oButton As Button) As String
        Dim sBox As String = ""
        Using oTimer As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler oTimer.Tick, Sub()
                                        For Each oForm As Form In Application.OpenForms
                                            If oForm.GetType().Name = "MessageBoxForm" Then
                                                sBox = CStr(oForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(oForm))
                                                oForm.Close()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            oTimer.Start()
            oButton.PerformClick()
        End Using
        Return sBox
    End Function

    ''' <summary>
    ''' This starts the sign stand-in on a free loopback port below 32768, where the form's Short
    ''' port fits, and gives that port; what the stand-in prints goes to oSign.
    ''' </summary>
    Function StartSign(ByVal oSign As StringWriter) As Short
        For iPort As Integer = 23000 To 32767
            Dim oListener As New TcpListener(IPAddress.Loopback, iPort)
            Try
                oListener.Start()
            Catch ex As SocketException
                Continue For
            End Try
            Dim oThread As New Thread(Sub() SignStandIn.SignStandIn.Serve(oListener, TextWriter.Synchronized(oSign)))
            oThread.IsBackground = True
            oThread.Start()
            Return iPort
        Next
        Throw New InvalidOperationException("No free loopback port below 32768.")
    End Function

    ''' <summary>
    ''' This opens the main window, enters the display address and the remote address in Network
    ''' Setup, picks Remote Network and clicks Connect, giving the text of any message box.
    ''' </summary>
    Function ConnectRemote(ByVal oMain As V15DigitControl, ByVal sDisplayAddress As String, ByVal iPort As Short) As String
        If Not oMain.Visible Then oMain.Show()
        Click(oMain.btnNetSetup)
        Setup.txtDisplayAddress.Text = sDisplayAddress
        Setup.txtIPAddress.Text = "127.0.0.1"
        Setup.txtSocketPort.Text = iPort.ToString()
        Click(Setup.btnOK)
        oMain.radioRemote.Checked = True
        Return Click(oMain.btnConnect)
    End Function

    ''' <summary>
    ''' This is the program's own Network Setup form, the one that V15DigitControl reads.
    ''' </summary>
    ReadOnly Property Setup As NetworkProperties
        Get
            Return Global.V15DigitApp.My.Forms.NetworkProperties
        End Get
    End Property

    Function CommandButtons(ByVal oMain As V15DigitControl) As Button()
        Return {oMain.btnSendMsg, oMain.btnRunMsg, oMain.btnBlank, oMain.btnTestPattern, oMain.btnDim, oMain.btnBright}
    End Function
End Module
