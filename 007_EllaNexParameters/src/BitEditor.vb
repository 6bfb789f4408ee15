Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.Design

''' <summary>
''' Property grid editor that shows an integer value as a modal checklist of bits. The edited value
''' must convert to ULong.
''' </summary>
Public Class BitEditor : Inherits System.Drawing.Design.UITypeEditor

    Dim service As IWindowsFormsEditorService
    Private mNumberOfBits As Integer
    Private mFormTitle As String
    Private mGroupTitle As String
    Private mOffset As Integer
    Private mBitTitles() As String
    Private mColumnWidth As Integer

    'Use a custom user interface ui editor to allow the 32 bit integer fields to be edited with a modal form.
    'Copy this code in growing diffences on as many different fields as needed.
    Public Sub New(ByVal NumberOfBits As Integer, ByVal FormTitle As String, ByVal GroupTitle As String, Optional ByVal Offset As Integer = 0)
        MyBase.New()
        Me.mNumberOfBits = NumberOfBits
        Me.mFormTitle = FormTitle
        Me.mGroupTitle = GroupTitle
        ' Offset only shifts the numbers shown on the items. Bit 0 of the value is always the
        ' first item after "(All)".
        Me.mOffset = Offset
    End Sub

    Public Sub New(ByVal NumberOfBits As Integer, ByVal FormTitle As String, ByVal GroupTitle As String, ByVal BitTitles() As String, Optional ByVal ColumnWidth As Integer = 0)
        MyBase.New()
        Me.mNumberOfBits = NumberOfBits
        Me.mFormTitle = FormTitle
        Me.mGroupTitle = GroupTitle
        Me.mBitTitles = BitTitles
        Me.mColumnWidth = ColumnWidth
    End Sub

    'This example uses a form as a UI.
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

        'Testing for nothing.
        If (Not context Is Nothing AndAlso Not context.Instance Is Nothing AndAlso Not provider Is Nothing) Then
            'Getting a service object from the provider.
            Me.service = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
            If Not Me.service Is Nothing Then
                Dim BitEditor As New BitEditorForm

                'Write your own info here
                BitEditor.Text = mFormTitle
                BitEditor.BitEditorGroupBox.Text = mGroupTitle
                ' Must be added before any bit item, because BitEditorForm treats index 0 as All
                ' and maps bit n to item n + 1.
                BitEditor.BitsCheckedListBox.Items.Add("(All)")
                If mBitTitles Is Nothing Then
                    BitEditor.BitsCheckedListBox.MultiColumn = True
                    BitEditor.BitsCheckedListBox.ColumnWidth = 40
                    For i = 0 To mNumberOfBits - 1
                        BitEditor.BitsCheckedListBox.Items.Add((i + mOffset).ToString)
                    Next
                Else
                    If mColumnWidth > 0 Then
                        BitEditor.BitsCheckedListBox.MultiColumn = True
                        BitEditor.BitsCheckedListBox.ColumnWidth = mColumnWidth
                    End If
                    ' One item is added per title, so the number of titles sets how many bits are
                    ' shown and edited.
                    For Each Title As String In mBitTitles
                        BitEditor.BitsCheckedListBox.Items.Add(Title)
                    Next
                End If

                'Set to the current value for editing
                BitEditor.Value = CType(value, ULong)

                'Generate the form itself.
                If (BitEditor.ShowDialog = DialogResult.OK) Then
                    'This turns around and calls the designer to serialize the date in the object
                    value = BitEditor.Value
                End If
                BitEditor.Dispose()
            End If
        End If
        ' Returning the object received leaves the property unchanged on cancel, or when there is
        ' no context, instance or edit service.
        Return value
    End Function

    ''' <summary>
    ''' Modal makes the grid show a "..." button that calls EditValue. Without an instance the base
    ''' style applies and no button is offered.
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        'Determining if context is Nothing.
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing Then
            'Setting EditorStyle as Modal (as in Modal dialog)
            Return UITypeEditorEditStyle.Modal
        End If
        'If context is Nothing return the default editor(none).
        Return MyBase.GetEditStyle(context)
    End Function

End Class 'BitEditor
