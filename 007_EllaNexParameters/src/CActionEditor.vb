Imports EllaNex.Configuration.CConfig
Imports EllaNex.Bits
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design

Public Class CActionEditor
    Inherits UITypeEditor

    Private service As IWindowsFormsEditorService

    ' This method is called on single-click of the Action field and provides the border within which the button lives,
    ' within which can be used to provide a user interface in this case the buttons:
    ' ###
    '     [|x|][||]
    ' ###
    ' Various methods can be used to provide a user interface:
    ' -A pop-up form can be displayed
    ' -A drop down list can be provided
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        ' Without a context instance or provider there is nothing to edit, so no dialog is shown.
        If (context Is Nothing) = False AndAlso (context.Instance Is Nothing) = False AndAlso (provider Is Nothing) = False Then

            ' Access the property browser's UI display service, which you will use to display a control for editing the property value.
            service = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

            ' Use the editor service to display a modal dialog.
            If service Is Nothing = False Then

                ' Create the requested form and initialise it using the value provided by the property browser.
                Using form As New CActionEditorForm
                ' A Nothing value converts to 0, and a value that can't be converted to ULong
                ' throws InvalidCastException before the dialog opens.
                form.Value = CType(value, ULong)

                ' Display the form.
                Dim result As DialogResult = form.ShowDialog()

                ' If the new value is OK then...
                If result = DialogResult.OK Then

                    ' Return the latest value obtained from the form.
                    value = form.Value
                End If
                End Using
            End If
        End If
        ' On Cancel, or when the context, instance, provider or service is missing, the incoming
        ' value is returned unchanged, so the grid keeps the old value.
        Return value
    End Function

    Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' Determines whether this editor can display the value of the selected property in the property editor 
        ' line and a button to activate a dropdown list box. In this case, return Modal to indicate that the editor
        ' displays the value of the selected property in the property editor line and the button to activate the
        ' editor, which typically opens a modal dialog box. 
        If (context Is Nothing) = False AndAlso (context.Instance Is Nothing) = False Then
            ' Modal makes the grid show the ellipsis button that calls EditValue.
            Return UITypeEditorEditStyle.Modal
        End If
        ' The base editor reports no edit style, so no button appears.
        Return MyBase.GetEditStyle(context)
    End Function

End Class
