' Lets the user edit the data transformer parameters of a CParameters set through a working copy.
' Setting Parameters builds that copy, so Parameters must be set before the form loads, because
' Load lists the copy at once. TransformerListRefresh shows one row per transformer and names the
' function encoded in its value. TransformerEdit edits one value into the copy. Only OK writes
' changed entries back to the original; Cancel leaves the original untouched.
Imports EllaNex.Configuration
Imports EllaNex.Bits

Public Class CTransformersEditorForm

    ''' <summary>
    ''' The caller's parameter set, which only OK_Button_Click changes.
    ''' </summary>
    Private mOriginalParameters As CParameters
    ''' <summary>
    ''' Working copy edited by the transformer dialogs and dropped on Cancel.
    ''' </summary>
    Private mTemporaryParameters As CParameters

    Private Sub CTransformersEditorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        TransformerListRefresh()

    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Dim Transformer As Integer
        Dim EndTransformer As Integer
        Dim TransformerID As Integer

        ' Extended sets hold 32 transformers and plain sets hold 16.
        If (mTemporaryParameters.IsExtended) Then

            EndTransformer = 31

        Else

            EndTransformer = 15

        End If

        For Transformer = 0 To EndTransformer

            ' IDs come in two runs: transformers 0 to 15 count from DataTransformer00 and 16 to 31
            ' count from DataTransformer16, so transformer 20 maps to DataTransformer16 + 4.
            If (Transformer < 16) Then

                TransformerID = CParameters.EParm.DataTransformer00 + Transformer

            Else

                TransformerID = CParameters.EParm.DataTransformer16 + (Transformer - 16)

            End If

            ' Only differing entries are assigned, so unedited parameters of the original are
            ' never written.
            If (mTemporaryParameters.Parameter(TransformerID) <> mOriginalParameters.Parameter(TransformerID)) Then mOriginalParameters.Parameter(TransformerID) = mTemporaryParameters.Parameter(TransformerID)

        Next

        DialogResult = DialogResult.OK
        Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        DialogResult = DialogResult.Cancel

        Close()

    End Sub

    Public Property Parameters() As CParameters

        Get

            Return mOriginalParameters

        End Get

        Set(ByVal Parameters As CParameters)

            mOriginalParameters = Parameters

            ' A new object receives element copies of the three value arrays, sized by the
            ' original's lengths, so the new object's arrays must be at least that long.
            mTemporaryParameters = New CParameters
            Array.Copy(mOriginalParameters.Values, mTemporaryParameters.Values, mOriginalParameters.Values.Length)
            Array.Copy(mOriginalParameters.HighValues, mTemporaryParameters.HighValues, mOriginalParameters.HighValues.Length)
            Array.Copy(mOriginalParameters.ExtendedValues, mTemporaryParameters.ExtendedValues, mOriginalParameters.ExtendedValues.Length)
            mTemporaryParameters.BuildNumber = mOriginalParameters.BuildNumber
            mTemporaryParameters.Stream = mOriginalParameters.Stream

            mTemporaryParameters.InitDefaults()

        End Set

    End Property

    Private Sub TransformerListRefresh()

        ' Function names are indexed by the value read through FunctionBits, and codes without a
        ' known function read UnknownN.
        Static Functions() As String = {"None", "Latch", "Debounce", "Filter", "Validate", "Convert", "Unknown6", "Unknown7", "Unknown8", "Unknown9", "Accumulate", "Unknown11", "Unknown12", "Unknown13", "Unknown14", "Unknown15", "Copy", "Unknown17", "Unknown18", "Bit Operation"}

        ' Static, so the section is built once and kept across refreshes.
        Static FunctionBits As CBits.Section = CBits.CreateSection(31, 27)

        Dim Transformer As Integer
        Dim EndTransformer As Integer
        Dim TransformerListViewItem As ListViewItem
        Dim FocusItem As ListViewItem
        Dim Index As Integer

        FocusItem = Nothing
        Index = -1

        ' The single selected row is remembered before clearing so it can be reselected; with none
        ' or several selected, nothing is reselected.
        If (TransformerListView.SelectedIndices.Count = 1) Then Index = TransformerListView.SelectedIndices.Item(0)

        TransformerListView.Items.Clear()

        If (mTemporaryParameters.IsExtended) Then

            EndTransformer = 31

        Else

            EndTransformer = 15

        End If

        For Transformer = 0 To EndTransformer

            Dim TransformerID As Integer

            If (Transformer < 16) Then

                TransformerID = CParameters.EParm.DataTransformer00 + Transformer

            Else

                TransformerID = CParameters.EParm.DataTransformer16 + (Transformer - 16)

            End If

            ' Rows are added in transformer order, so a row's index equals its transformer number,
            ' which reselection and TransformerEdit rely on.
            TransformerListViewItem = New ListViewItem(Transformer.ToString)

            Dim TransformerBits As CBits = New CBits(mTemporaryParameters.Parameter(TransformerID))

            ' The value is wrapped in CBits, and the FunctionBits section read from it picks the
            ' name in the second column.
            TransformerListViewItem.SubItems.Add(Functions(TransformerBits(FunctionBits)))

            If (Transformer = Index) Then FocusItem = TransformerListViewItem

            TransformerListView.Items.Add(TransformerListViewItem)

        Next

        If (FocusItem IsNot Nothing) Then

            FocusItem.Selected = True

        End If

    End Sub

    Private Sub TransformerListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransformerListView.GotFocus

        TransformerEditButton.Enabled = True

    End Sub

    Private Sub TransformerListView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransformerListView.LostFocus

        ' Focus may have moved to the edit button itself, and keeping it enabled then lets its
        ' click go through.
        TransformerEditButton.Enabled = TransformerEditButton.Focused OrElse ActiveControl Is TransformerEditButton

    End Sub

    Private Sub TransformerListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TransformerListView.MouseDoubleClick

        TransformerEdit()

    End Sub

    Private Sub TransformerEditButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransformerEditButton.Click

        TransformerEdit()

    End Sub

    Private Sub TransformerEdit()

        Dim Transformer As Integer
        Dim TransformerID As Integer
        Dim Form As CTransformerEditorForm = New CTransformerEditorForm

        ' Editing needs exactly one selected row; otherwise the dialog is only disposed.
        If (TransformerListView.SelectedIndices.Count = 1) Then

            Transformer = TransformerListView.SelectedIndices.Item(0)

            If (Transformer < 16) Then

                TransformerID = CParameters.EParm.DataTransformer00 + Transformer

            Else

                TransformerID = CParameters.EParm.DataTransformer16 + (Transformer - 16)

            End If

            Form.Value = mTemporaryParameters.Parameter(TransformerID)

            Form.Text = String.Format("Data Transformer {0}", Transformer)

            ' Only OK stores the result in the working copy and redraws the list so the function
            ' column matches.
            If Form.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                mTemporaryParameters.Parameter(TransformerID) = Form.Value

                TransformerListRefresh()

            End If

            ' Returning focus to the list re-enables the edit button through GotFocus.
            TransformerListView.Focus()

        End If

        Form.Dispose()

    End Sub

End Class
