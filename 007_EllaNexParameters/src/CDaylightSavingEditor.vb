' Supplies a modal design-time editor for a property value. GetEditStyle asks for a modal dialog
' whenever a context with an instance exists. EditValue then fetches the Windows Forms editor
' service and opens CDaylightSavingEditorForm, seeded with the value as an unsigned long. The
' form's value is returned only when the dialog closes with OK.
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Public Class CDaylightSavingEditor
    Inherits UITypeEditor


#Region "Overrides"
    'Displays the custom form for this type.
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                        ByVal provider As IServiceProvider, _
                                        ByVal value As Object) As Object

        If Not context Is Nothing AndAlso Not context.Instance Is Nothing AndAlso Not provider Is Nothing Then
            EditorService = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
            If Not EditorService Is Nothing Then
                Using FormToDisplay As New CDaylightSavingEditorForm
                ' The incoming object is converted to ULong before seeding the form, so the edited
                ' property is expected to hold a value convertible to an unsigned long.
                FormToDisplay.Value = CULng(value)
                If FormToDisplay.ShowDialog = DialogResult.OK Then value = FormToDisplay.Value
                End Using
            End If
        End If
        ' The original value comes back unchanged when the context, instance, provider or editor
        ' service is missing, or when the dialog is cancelled.
        Return value
    End Function 'EditValue

    ''' <summary>
    ''' Modal style is only claimed when there is an instance to edit; otherwise the base class
    ''' decides.
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing Then
            Return UITypeEditorEditStyle.Modal
        End If
        Return MyBase.GetEditStyle(context)
    End Function
#End Region


    ''' <summary>
    ''' Set on each EditValue call from the provider and used only within that call.
    ''' </summary>
    Private EditorService As IWindowsFormsEditorService
End Class
