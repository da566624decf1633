' Serializable business object whose constructors (plain, container-hosted and deserializing) each
' run InitializeComponent and then subscribe its rule-check and default-value handlers.
Imports System.Runtime.Serialization
Imports MicroFour.StrataFrame.Business

Imports System.ComponentModel

<Serializable()> _
Partial  Public Class OrdersBO


    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandlers()
    End Sub
    Public Sub New(ByVal Container As IContainer)
	    Container.Add(Me)
        InitializeComponent()
        AddHandlers()
    End Sub
	''' <summary>
	''' The deserialization path also calls AddHandlers, so a restored object gets the same
	''' subscriptions as a new one.
	''' </summary>
	Protected Sub New(info As SerializationInfo, context As StreamingContext)
		MyBase.New(info, context)
        InitializeComponent()
        AddHandlers()
	End Sub
    ''' <summary>
    ''' Each constructor calls this once, so each instance subscribes once per event.
    ''' </summary>
    Private Sub AddHandlers()
        AddHandler CheckRulesOnCurrentRow, AddressOf OrdersBO_CheckRulesOnCurrentRow
        AddHandler SetDefaultValues, AddressOf OrdersBO_SetDefaultValues
    End Sub
    Private Sub OrdersBO_CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)

    End Sub

    Private Sub OrdersBO_SetDefaultValues()
        
    End Sub    
End Class 
