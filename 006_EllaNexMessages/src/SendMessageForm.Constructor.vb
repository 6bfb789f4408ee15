' Builds the message-sending form. The constructor runs the designer setup, then reorders the tab
' pages so that only the poll, terminal and user pages are appended. It also binds the poll
' selector to the shared list of poll descriptions, leaving nothing selected. Dispose releases the
' designer's component container before the base form does its own cleanup.
Imports EllaNex.Configuration
Imports EllaNex.Gateway
Imports Microsoft.VisualBasic.Interaction
Imports EllaNex.Utilities
Imports EllaNex.Utilities.CStringUtilities

Partial Public Class SendMessageForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Unicode declaration marshals both strings as UTF-16 for the uxtheme SetWindowTheme entry
    ''' point.
    ''' </summary>
    Private Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" (ByVal hWnd As IntPtr, ByVal pszSubAppName As String, ByVal pszSubIdList As String) As Integer

#Region "Constants"

    Private Const NUMERICVALIDATE As String = "0123456789 ()+X"
    ''' <summary>
    ''' Spans the printable ASCII range in order, from space through the caret, with no lowercase
    ''' letters.
    ''' </summary>
    Private Const ALPHANUMERICVALIDATE As String = " !""#$%&'()*+,-./0123456789:;<=>?@ABCDEFGHIJKLMNOPQRSTUVWXYZ[\]^"
    ''' <summary>
    ''' Holds only the uppercase hexadecimal digits.
    ''' </summary>
    Private Const TRANSPARENTVALIDATE As String = "0123456789ABCDEF"
    Private Const DPLUSMAXSIZE As Integer = 100
    Private Const GPRSMAXSIZE As Integer = 200

#End Region

#Region "Member Variables"

    Private mDapSubmit As CDapSubmit
    Private mControlStation As String
    Private mPassword As String
    Private mProtocol As EProtocol
    Private mSpikeForwardMessages As CSpikeMessages
    ''' <summary>
    ''' Starts at -1, outside any zero-based list position, until an index is assigned.
    ''' </summary>
    Private mSpikeForwardIndex As Integer = -1
    Private mUserAsciiTextBoxUpdate As Boolean
    Private mUserHexTextBoxUpdate As Boolean
    Private mUpdateTerminalSizeFlag As Boolean
    Private mDisableWarning As Boolean
#End Region

#Region "Controls"

    Friend WithEvents OtherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents APIPortBasicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RdportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WrportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DeferTimeDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DeferDateDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents IntervalNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents RepeatNumericUpDown As System.Windows.Forms.NumericUpDown
    Public WithEvents RepeatCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PriorityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RegionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SendTabControl As System.Windows.Forms.TabControl
    Friend WithEvents PollTabPage As System.Windows.Forms.TabPage
    Friend WithEvents SendPollButton As System.Windows.Forms.Button

#End Region

#Region "Constructor"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Removing and then re-adding moves these pages to the end of the collection in a fixed
        ' order, after any other pages. The spike page is not added back, so it never shows as a
        ' tab.
        SendTabControl.TabPages.Remove(PollTabPage)
        SendTabControl.TabPages.Remove(TerminalTabPage)
        SendTabControl.TabPages.Remove(UserTabPage)
        SendTabControl.TabPages.Remove(SpikeTabPage)

        SendTabControl.TabPages.Add(PollTabPage)
        SendTabControl.TabPages.Add(TerminalTabPage)
        SendTabControl.TabPages.Add(UserTabPage)

        ' The member names are set before DataSource so the binding uses them when the list is
        ' attached.
        PollComboBox.DisplayMember = "PollName"
        PollComboBox.ValueMember = "PollNumber"
        PollComboBox.DataSource = CPollDescription.PollDescriptions
        ' Attaching a data source selects the first item, so the index is reset here to leave the
        ' selector empty.
        PollComboBox.SelectedIndex = -1

    End Sub

#End Region

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Contained components are released only on an explicit dispose, not from finalization.
        ' This happens only if the designer created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
