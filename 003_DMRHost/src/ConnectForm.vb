' Connection settings dialog that lets the user choose between a local serial port with a baud
' rate and a remote host with a TCP port. On load it fills the port list, then restores earlier
' choices from a registry key under the current user; OK writes them back to the same key and
' closes with an OK result. The radio button handlers switch which inputs are editable.
Imports EllaNex.Serial

Public Class ConnectForm
    Inherits Form

    Private Sub ConnectForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PortComboBox.Items.Clear()
        PortComboBox.Items.AddRange(CCommPort.GetPorts)
        ' The "COM1" fallback keeps the list non-empty, so LoadOptions can always select index 0.
        If PortComboBox.Items.Count = 0 Then PortComboBox.Items.Add("COM1")

        LoadOptions()
    End Sub

    Private Sub SaveOptions()
        Dim key As Microsoft.Win32.RegistryKey
        key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\EllaNex\DMRHost")

        key.SetValue("Port", PortComboBox.SelectedItem.ToString)
        key.SetValue("Baud", BaudComboBox.SelectedItem.ToString)
        key.SetValue("Host", HostTextBox.Text)
        key.SetValue("TcpPort", TcpPortNumericUpDown.Text)
        key.SetValue("Remote", RemoteRadioButton.Checked)
        key.SetValue("Connect", ConnectCheckBox.Checked)

        key.Close()
    End Sub

    Private Sub LoadOptions()
        Dim port As String
        Dim baud As String
        Dim key As Microsoft.Win32.RegistryKey
        Dim index As Integer

        ' CreateSubKey opens the key or creates it on first run, so each GetValue below returns
        ' its default instead of failing on a missing key.
        key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\EllaNex\DMRHost")

        port = key.GetValue("Port", "COM1").ToString
        ' FindStringExact takes the first item equal to the stored text, ignoring case.
        index = PortComboBox.FindStringExact(port)
        If index = -1 Then
            PortComboBox.SelectedIndex = 0
        Else
            PortComboBox.SelectedIndex = index
        End If

        baud = key.GetValue("Baud", "9600").ToString
        ' FindString takes the first item that begins with the stored text, so a stored "96" would
        ' select an entry such as "9600".
        index = BaudComboBox.FindString(baud)
        If index = -1 Then
            BaudComboBox.SelectedIndex = BaudComboBox.FindString("9600")
        Else
            BaudComboBox.SelectedIndex = index
        End If

        HostTextBox.Text = key.GetValue("Host", String.Empty).ToString
        TcpPortNumericUpDown.Text = key.GetValue("TcpPort", String.Empty).ToString
        ' SaveOptions writes booleans through SetValue, which stores them as "True" or "False"
        ' text; CBool turns that text back into a Boolean.
        RemoteRadioButton.Checked = CBool(key.GetValue("Remote", False))
        ' Changing the radio buttons raises their CheckedChanged handlers, which apply the
        ' matching enabled state.
        LocalRadioButton.Checked = Not RemoteRadioButton.Checked
        ConnectCheckBox.Checked = CBool(key.GetValue("Connect", True))
        key.Close()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' Options are saved before DialogResult is set, because setting it closes a modal dialog.
        SaveOptions()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub LocalRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocalRadioButton.CheckedChanged
        PortComboBox.Enabled = True
        BaudComboBox.Enabled = True
        HostTextBox.Enabled = False
        TcpPortNumericUpDown.Enabled = False
        ConnectCheckBox.Enabled = True
    End Sub

    Private Sub RemoteRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteRadioButton.CheckedChanged
        PortComboBox.Enabled = False
        BaudComboBox.Enabled = False
        HostTextBox.Enabled = True
        TcpPortNumericUpDown.Enabled = True
        ' Remote mode clears and disables Connect, so it cannot be ticked while a remote host is
        ' chosen.
        ConnectCheckBox.Checked = False
        ConnectCheckBox.Enabled = False
    End Sub
End Class
