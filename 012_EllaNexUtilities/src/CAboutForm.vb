Imports System.Reflection

''' <summary>
''' The About box: shows an assembly's title, version and copyright.
''' </summary>
Public Class CAboutForm
    Inherits Form

    Private TitleLabel As New Label
    Private VersionLabel As New Label
    Private CopyrightLabel As New Label
    Private OKButton As New Button

    ''' <summary>
    ''' The constructor is private, so callers go through Show, which disposes the dialog.
    ''' Attribute.GetCustomAttribute gives Nothing when the assembly has no such attribute, so both
    ''' results are checked before use.
    ''' </summary>
    Private Sub New(ByVal Info As Assembly)
        Dim Title As AssemblyTitleAttribute = CType(Attribute.GetCustomAttribute(Info, GetType(AssemblyTitleAttribute)), AssemblyTitleAttribute)
        Dim Copyright As AssemblyCopyrightAttribute = CType(Attribute.GetCustomAttribute(Info, GetType(AssemblyCopyrightAttribute)), AssemblyCopyrightAttribute)

        ' Without a title attribute the assembly's name stands for it.
        TitleLabel.Text = If(Title Is Nothing OrElse Title.Title.Length = 0, Info.GetName.Name, Title.Title)
        VersionLabel.Text = String.Format("Version {0}", Info.GetName.Version)
        CopyrightLabel.Text = If(Copyright Is Nothing, String.Empty, Copyright.Copyright)
        ' New Font(Font, FontStyle.Bold) starts from the form's own font, so the title keeps that
        ' family and size and only turns bold.
        TitleLabel.Font = New Font(Font, FontStyle.Bold)
        TitleLabel.SetBounds(12, 12, 300, 20)
        VersionLabel.SetBounds(12, 36, 300, 20)
        CopyrightLabel.SetBounds(12, 60, 300, 20)
        OKButton.Text = "OK"
        ' A button with a DialogResult closes the modal dialog with OK when clicked, and
        ' AcceptButton lets Enter do the same.
        OKButton.DialogResult = DialogResult.OK
        OKButton.SetBounds(237, 90, 75, 23)

        Text = "About " & TitleLabel.Text
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(324, 125)
        AcceptButton = OKButton
        Controls.AddRange(New Control() {TitleLabel, VersionLabel, CopyrightLabel, OKButton})
    End Sub

    ''' <summary>
    ''' Overloads hides Form.Show with a shared method that builds the dialog itself. Using disposes
    ''' the dialog once ShowDialog returns, because a form shown modally is not disposed when it
    ''' closes.
    ''' </summary>
    Public Overloads Shared Sub Show(ByVal Owner As Form, ByVal Info As Assembly)
        Using About As New CAboutForm(Info)
            About.ShowDialog(Owner)
        End Using
    End Sub

End Class
