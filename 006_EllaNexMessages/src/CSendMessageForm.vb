Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Web
Imports EllaNex.DAPC
Imports EllaNex.Configuration
Imports EllaNex.Bits
Imports EllaNex.Serial
Imports EllaNex.Utilities

Partial Public Class CSendMessageForm

  Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

  ''' <summary>
  ''' Declared Unicode so both strings are marshalled as UTF-16, which the wide entry point of
  ''' uxtheme.dll expects. The result is an HRESULT, where zero means success.
  ''' </summary>
  Private Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" ( _
      ByVal hWnd As IntPtr, _
      ByVal pszSubAppName As String, _
      ByVal pszSubIdList As String) As Integer

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' Other managed objects are released only on an explicit Dispose. When called from a
    ' finalizer, disposing is False and components is left alone.
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    ' Called whether or not disposing is True, so the base Form always releases its window handle
    ' and child controls.
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents OtherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents APIPortBasicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents RdportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

  ''' <summary>
  ''' Digits plus space, parentheses, plus sign and uppercase X. Letters other than X are outside
  ''' the set.
  ''' </summary>
  Private Const NUMERICVALIDATE As String = "0123456789 ()+X"
  ''' <summary>
  ''' Printable ASCII from space through caret, in code order. There are no lowercase letters and
  ''' nothing above the caret, so text holding them does not match this set.
  ''' </summary>
  Private Const ALPHANUMERICVALIDATE As String = " !""#$%&'()*+,-./0123456789:;<=>?@ABCDEFGHIJKLMNOPQRSTUVWXYZ[\]^"
  ''' <summary>
  ''' Only uppercase hex digits are listed. Lowercase a to f are outside this set, as are spaces and
  ''' separators.
  ''' </summary>
  Private Const TRANSPARENTVALIDATE As String = "0123456789ABCDEF"
  ''' <summary>
  ''' Size ceilings kept as constants. Their unit is not defined in this file.
  ''' </summary>
  Private Const DPLUSMAXSIZE As Integer = 100
  Private Const GPRSMAXSIZE As Integer = 200

  Private mDapSubmit As CDapSubmit
  Private mControlStation As String
  Private mPassword As String
  Private mProtocol As EProtocol
  Private mSpikeForwardMessages As CSpikeMessages
  ''' <summary>
  ''' Starts at -1, the value a list box uses for no selection. This means no forward message counts
  ''' as chosen when the form opens.
  ''' </summary>
  Private mSpikeForwardIndex As Integer = -1
  Private mUserAsciiTextBoxUpdate As Boolean
  Private mUserHexTextBoxUpdate As Boolean
  Private mDisableWarning As Boolean
  Private mDisableTabCheck As Boolean

  Public Sub New()

    ' The base Form must exist before InitializeComponent creates the controls and attaches them
    ' to it.
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Bring the default ones to the top.
    SendTabControl.TabPages.Remove(Me.PollTabPage)
    SendTabControl.TabPages.Remove(Me.TerminalTabPage)
    SendTabControl.TabPages.Remove(Me.UserTabPage)
    SendTabControl.TabPages.Remove(Me.SpikeTabPage)

    ' TextTabPage and SpikeTabPage are removed and never added back here. After construction they
    ' are not on SendTabControl, whatever the designer laid out.
    SendTabControl.TabPages.Remove(Me.TextTabPage)

    ' Adding a page appends it at the end. Removing these three and adding them back makes Poll,
    ' Terminal and User the first three tabs in that order, whatever order the designer used.
    SendTabControl.TabPages.Add(Me.PollTabPage)
    SendTabControl.TabPages.Add(Me.TerminalTabPage)
    SendTabControl.TabPages.Add(Me.UserTabPage)

    'fill in the data
    PollComboBox.DisplayMember = "PollName"
    ' SelectedValue gives the PollNumber of the chosen description rather than the object itself.
    ' While SelectedIndex is -1 it has no value.
    PollComboBox.ValueMember = "PollNumber"
    ' DisplayMember and ValueMember are set before DataSource so that the list binds once with the
    ' right members. Otherwise it would first show each item's default string and then rebind.
    PollComboBox.DataSource = CPollDescription.PollDescriptions
    ' Binding a data source selects its first item on its own, so this clears the selection
    ' afterwards. No poll is chosen until the operator picks one. Moving this line above the
    ' DataSource assignment would have no effect.
    PollComboBox.SelectedIndex = -1
  End Sub


End Class
