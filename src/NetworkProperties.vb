''' <summary>
''' A settings form that fills its COM port and baud rate lists on load; both OK and Cancel hide the
''' form instead of closing it, so its controls keep their values.
''' </summary>
Public Class NetworkProperties

    Private Sub NetworkProperties_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim usPort As Integer = 0

        ' Ports are added as the integers 1 to 50, not as "COM" names.
        For usPort = 1 To 50
            cmbCOM.Items.Add(usPort)
        Next usPort

        cmbBaud.Items.Add("1200")
        cmbBaud.Items.Add("2400")
        cmbBaud.Items.Add("4800")
        cmbBaud.Items.Add("9600")
        cmbBaud.Items.Add("14400")
        cmbBaud.Items.Add("19200")
        cmbBaud.Items.Add("28800")
        cmbBaud.Items.Add("38400")
        cmbBaud.Items.Add("57600")
        cmbBaud.Items.Add("115200")

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        ' Only an empty address is refused; whitespace passes.
        If txtDisplayAddress.Text = "" Then
            MessageBox.Show("Display address needs to be set before you are able to connect to a display.", "Network Setup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Me.Hide()
        End If

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        ' Cancel does not undo edits made on the form.
        Me.Hide()

    End Sub
End Class
