' Abstract base for inbound deliveries that gives messages and notifications a shared set of
' identifying properties. The XmlInclude attributes let XML serialization of a CDapDelivery
' reference handle either subclass.
Imports System.Xml.Serialization

<XmlInclude(GetType(CDapMessage)), XmlInclude(GetType(CDapNotification))> _
Public MustInherit Class CDapDelivery
    Inherits CDapEvent

#Region "Methods"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Properties"
    Public MustOverride ReadOnly Property ControlStationID() As String
    Public MustOverride ReadOnly Property TerminalID() As String
    Public MustOverride ReadOnly Property MessageIdentifier() As String
    Public MustOverride ReadOnly Property Timestamp() As Date
#End Region

End Class
