' Holds XML-serializable request types for a shipping rate web service. RateRequest carries the
' whole request, WebAuthenticationDetail groups a parent and a user credential, and
' WebAuthenticationCredential holds a key and a password string. Every property stores its value
' in a private field, then raises PropertyChanged with its own name, so bound controls or other
' listeners see each assignment. XmlElement Order values fix the sequence in which XmlSerializer
' writes and expects the elements, and all three types share one XML namespace. A caller builds a
' request by assigning nested objects, such as credentials into WebAuthenticationDetail and that
' into RateRequest, and the serializer walks the resulting graph.
Namespace FedexRateWebReference
    
    '''<remarks/>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     Global.System.SerializableAttribute(),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class RateRequest
        Inherits Object
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing fields are read and written only through the properties below. Assigning a field
        ''' directly would skip the change notification.
        ''' </summary>
        Private webAuthenticationDetailField As WebAuthenticationDetail
        
        Private clientDetailField As ClientDetail
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        Private returnTransitAndCommitField As Boolean
        
        ''' <summary>
        ''' ReturnTransitAndCommit is a Boolean, so XmlSerializer cannot tell "unset" from False.
        ''' This flag decides whether that element is written at all. For example, setting
        ''' ReturnTransitAndCommit to True while leaving this False omits the element from the
        ''' output.
        ''' </summary>
        Private returnTransitAndCommitFieldSpecified As Boolean
        
        ''' <summary>
        ''' Because the array property carries a named XmlElement, each item is written as its own
        ''' repeated CarrierCodes element with no wrapping container. A Nothing array writes no
        ''' elements.
        ''' </summary>
        Private carrierCodesField() As CarrierCodeType
        
        ''' <summary>
        ''' Serialized the same way as carrierCodesField: one VariableOptions element per item.
        ''' </summary>
        Private variableOptionsField() As ServiceOptionType
        
        Private consolidationKeyField As ConsolidationKey
        
        ''' <summary>
        ''' RequestedShipment has Order 8, the last element of the request.
        ''' </summary>
        Private requestedShipmentField As RequestedShipment
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property WebAuthenticationDetail() As WebAuthenticationDetail
            Get
                ' The getter hands back the stored reference itself. Changing properties on that
                ' nested object raises the nested object's PropertyChanged, not RateRequest's.
                Return Me.webAuthenticationDetailField
            End Get
            Set
                Me.webAuthenticationDetailField = value
                ' The setter does not compare with the old value, so assigning the same object
                ' again still raises the event.
                Me.RaisePropertyChanged("WebAuthenticationDetail")
            End Set
        End Property
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ClientDetail() As ClientDetail
            Get
                Return Me.clientDetailField
            End Get
            Set
                Me.clientDetailField = value
                Me.RaisePropertyChanged("ClientDetail")
            End Set
        End Property
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property TransactionDetail() As TransactionDetail
            Get
                Return Me.transactionDetailField
            End Get
            Set
                Me.transactionDetailField = value
                Me.RaisePropertyChanged("TransactionDetail")
            End Set
        End Property
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Version() As VersionId
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
                Me.RaisePropertyChanged("Version")
            End Set
        End Property
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ReturnTransitAndCommit() As Boolean
            Get
                Return Me.returnTransitAndCommitField
            End Get
            Set
                Me.returnTransitAndCommitField = value
                Me.RaisePropertyChanged("ReturnTransitAndCommit")
            End Set
        End Property
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ReturnTransitAndCommitSpecified() As Boolean
            Get
                Return Me.returnTransitAndCommitFieldSpecified
            End Get
            Set
                ' When reading XML, XmlSerializer sets this to True if the ReturnTransitAndCommit
                ' element was present. When writing, a caller must set it to True for the value to
                ' appear.
                Me.returnTransitAndCommitFieldSpecified = value
                Me.RaisePropertyChanged("ReturnTransitAndCommitSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute("CarrierCodes", Order:=5)>  _
        Public Property CarrierCodes() As CarrierCodeType()
            Get
                Return Me.carrierCodesField
            End Get
            Set
                Me.carrierCodesField = value
                Me.RaisePropertyChanged("CarrierCodes")
            End Set
        End Property
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute("VariableOptions", Order:=6)>  _
        Public Property VariableOptions() As ServiceOptionType()
            Get
                Return Me.variableOptionsField
            End Get
            Set
                Me.variableOptionsField = value
                Me.RaisePropertyChanged("VariableOptions")
            End Set
        End Property
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ConsolidationKey() As ConsolidationKey
            Get
                Return Me.consolidationKeyField
            End Get
            Set
                Me.consolidationKeyField = value
                Me.RaisePropertyChanged("ConsolidationKey")
            End Set
        End Property
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property RequestedShipment() As RequestedShipment
            Get
                Return Me.requestedShipmentField
            End Get
            Set
                Me.requestedShipmentField = value
                Me.RaisePropertyChanged("RequestedShipment")
            End Set
        End Property
        
        ''' <summary>
        ''' If no handler is attached, RaiseEvent does nothing, so setters work the same with or
        ''' without listeners.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed in is a string literal that must match the property. Renaming a property
        ''' without updating its literal breaks listeners that filter by name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     Global.System.SerializableAttribute(),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class WebAuthenticationDetail
        Inherits Object
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Both credentials share one type. With Order 0 and 1, ParentCredential is written before
        ''' UserCredential.
        ''' </summary>
        Private parentCredentialField As WebAuthenticationCredential
        
        Private userCredentialField As WebAuthenticationCredential
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ParentCredential() As WebAuthenticationCredential
            Get
                Return Me.parentCredentialField
            End Get
            Set
                Me.parentCredentialField = value
                Me.RaisePropertyChanged("ParentCredential")
            End Set
        End Property
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property UserCredential() As WebAuthenticationCredential
            Get
                Return Me.userCredentialField
            End Get
            Set
                Me.userCredentialField = value
                Me.RaisePropertyChanged("UserCredential")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event, so a listener must subscribe to every object it wants
        ''' to watch; nested objects do not relay notifications upward.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     Global.System.SerializableAttribute(),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class WebAuthenticationCredential
        Inherits Object
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Key and password are plain strings held as assigned and written as element text when the
        ''' request is serialized.
        ''' </summary>
        Private keyField As String
        
        Private passwordField As String
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
                Me.RaisePropertyChanged("Key")
            End Set
        End Property
        
        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                ' The password value raises PropertyChanged like any other property, so any
                ' attached listener receives notice of the change.
                Me.passwordField = value
                Me.RaisePropertyChanged("Password")
            End Set
        End Property
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
