Imports EllaNex.Configuration
Imports EllaNex.Parameters

''' <summary>
''' Shows the parameter sheet CConfigAll in a property grid over a CParameters of the highest
''' build, with one button per parameter dialog; each dialog edits the same CParameters.
''' Open and Save read and write a .gtm file (CGtmConfiguration), shown in a second property grid.
''' </summary>
Module ParametersExample

    Private mParameters As New CParameters(True)
    Private mGrid As New PropertyGrid
    Private mGtmGrid As New PropertyGrid
    Private Const GTM_FILTER As String = "GTM Configuration files (*.gtm)|*.gtm"

    Sub Main()
        Dim f As New Form
        f.Text = "Parameters"
        f.ClientSize = New Size(1040, 560)
        mGrid.Dock = DockStyle.Fill
        mGrid.SelectedObject = New CConfigAll(mParameters)
        mGtmGrid.Dock = DockStyle.Right
        mGtmGrid.Width = 320
        mGtmGrid.SelectedObject = New CGtmConfiguration
        Dim buttons As New FlowLayoutPanel
        buttons.Dock = DockStyle.Bottom
        buttons.Height = 64
        Dim dialogs As Type() = {GetType(CDataLogConfigForm), GetType(CGPSControlForm), GetType(CSatelliteControlForm), _
            GetType(CLowPowerEditorForm), GetType(CMessageHandelingForm), GetType(CIOEditorForm), GetType(CTransformersEditorForm)}
        For Each d As Type In dialogs
            Dim b As New Button
            b.Text = d.Name.Substring(1).Replace("Form", "")
            b.AutoSize = True
            b.Tag = d
            AddHandler b.Click, AddressOf OpenDialog
            buttons.Controls.Add(b)
        Next
        For Each Handler As EventHandler In New EventHandler() {AddressOf OpenGtm, AddressOf SaveGtm}
            Dim b As New Button
            b.Text = Handler.Method.Name.Replace("Gtm", " .gtm")
            b.AutoSize = True
            AddHandler b.Click, Handler
            buttons.Controls.Add(b)
        Next
        f.Controls.Add(mGrid)
        f.Controls.Add(mGtmGrid)
        f.Controls.Add(buttons)
        Application.Run(f)
    End Sub

    Private Sub OpenDialog(ByVal sender As Object, ByVal e As EventArgs)
        ' Every dialog has a Parameters property; a new instance is opened each time.
        Dim d As Form = CType(Activator.CreateInstance(CType(CType(sender, Button).Tag, Type)), Form)
        CallByName(d, "Parameters", CallType.Set, mParameters)
        d.ShowDialog()
        d.Dispose()
        mGrid.Refresh()
    End Sub

    Private Sub OpenGtm(ByVal sender As Object, ByVal e As EventArgs)
        Dim d As New OpenFileDialog
        d.Filter = GTM_FILTER
        If d.ShowDialog() = DialogResult.OK Then
            ' A value Load can't take leaves the grid as it was.
            Try
                mGtmGrid.SelectedObject = CGtmConfiguration.Load(d.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Open .gtm", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub SaveGtm(ByVal sender As Object, ByVal e As EventArgs)
        Dim d As New SaveFileDialog
        d.Filter = GTM_FILTER
        If d.ShowDialog() = DialogResult.OK Then CType(mGtmGrid.SelectedObject, CGtmConfiguration).Save(d.FileName)
    End Sub

End Module
