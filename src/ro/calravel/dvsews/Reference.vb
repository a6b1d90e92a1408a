Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ro.calravel.dvsews
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ErpServiceSoap", [Namespace]:="ANETArtInfo.WebApp.ErpService")>  _
    Public Class ErpService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event GetArticleInformationCompleted As GetArticleInformationCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDiscountGroupsCompleted As GetDiscountGroupsCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("ANETArtInfo.WebApp.ErpService/GetArticleInformation", RequestNamespace:="ANETArtInfo.WebApp.ErpService", ResponseNamespace:="ANETArtInfo.WebApp.ErpService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetArticleInformation(ByVal articleCode As String) As GetBackItems
            ' Invoke finds the method with this exact name in this class and reads its
            ' SoapDocumentMethod attribute to build the request, so the string must match the
            ' method's own name. The object array becomes the wrapped parameters in declaration
            ' order. The call blocks until the reply arrives, and a SOAP fault or a transport
            ' failure comes back as an exception rather than as a return value.
            Dim results() As Object = Me.Invoke("GetArticleInformation", New Object() {articleCode})
            ' The web method's return value sits at index 0 of the reply array. When the response
            ' has no result element, the cast yields Nothing, so callers must test for Nothing
            ' before reading Items or the error fields.
            Return CType(results(0),GetBackItems)
        End Function
        
        '''<remarks/>
        Public Sub GetArticleInformationAsync(ByVal articleCode As String, ByVal userState As Object)
            ' Returns at once. The base class later calls
            ' OnGetArticleInformationOperationCompleted on the synchronization context captured
            ' here, so when called from a UI thread the completion event is raised back on that
            ' thread. Each call still pending needs its own userState object, because the base
            ' class rejects a second outstanding call that shares one.
            Me.InvokeAsync("GetArticleInformation", New Object() {articleCode}, AddressOf Me.OnGetArticleInformationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback handed to InvokeAsync. It only repackages the outcome, so a failed call never
        ''' throws here; the error travels inside the event arguments instead.
        ''' </summary>
        Private Sub OnGetArticleInformationOperationCompleted(ByVal arg As Object)
            ' The callback signature takes Object, so the InvokeCompletedEventArgs that the base
            ' class passes in must be cast back before its fields can be read.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged, so a handler can
            ' match a reply to its request through UserState. With no subscriber, RaiseEvent does
            ' nothing and the reply is lost, so attach the handler before calling
            ' GetArticleInformationAsync.
            RaiseEvent GetArticleInformationCompleted(Me, New GetArticleInformationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("ANETArtInfo.WebApp.ErpService/GetDiscountGroups", RequestNamespace:="ANETArtInfo.WebApp.ErpService", ResponseNamespace:="ANETArtInfo.WebApp.ErpService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDiscountGroups(ByVal codeBrand As String) As GetBackDiscounts
            ' Same pattern as the article lookup. The string must equal this method's name,
            ' codeBrand is the only wrapped parameter, and failures throw rather than return.
            Dim results() As Object = Me.Invoke("GetDiscountGroups", New Object() {codeBrand})
            ' A missing result element casts to Nothing. A present result can still have Discounts
            ' set to Nothing, so two checks are needed before looping over discount entries.
            Return CType(results(0),GetBackDiscounts)
        End Function
        
        '''<remarks/>
        Public Sub GetDiscountGroupsAsync(ByVal codeBrand As String, ByVal userState As Object)
            ' Like the article call, this returns immediately and reports only through
            ' GetDiscountGroupsCompleted. The userState rules of GetArticleInformationAsync apply
            ' here too.
            Me.InvokeAsync("GetDiscountGroups", New Object() {codeBrand}, AddressOf Me.OnGetDiscountGroupsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Mirrors OnGetArticleInformationOperationCompleted for the discount call. Keep the two in
        ''' step when either one changes.
        ''' </summary>
        Private Sub OnGetDiscountGroupsOperationCompleted(ByVal arg As Object)
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' After a failure, Results may be Nothing. GetDiscountGroupsCompletedEventArgs does
            ' not touch it until Result is read, and Result throws before indexing it.
            RaiseEvent GetDiscountGroupsCompleted(Me, New GetDiscountGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ANETArtInfo.WebApp.ErpService")>  _
    Public Class Discount
        
        ''' <summary>
        ''' The serializer matches each property to an XML element of the same name, so renaming a
        ''' property here breaks reading the reply. Each string field stays Nothing when its element
        ''' is absent.
        ''' </summary>
        Private discountCodeField As String
        
        Private discountTypeField As String
        
        ''' <summary>
        ''' Nothing when the reply has no DiscountDescription element. Guard it before calling
        ''' string methods such as Trim on it.
        ''' </summary>
        Private discountDescriptionField As String
        
        ''' <summary>
        ''' Stays 0 when the reply has no DiscountProc element. Check DiscountProcSpecified to tell
        ''' a missing value from a real zero.
        ''' </summary>
        Private discountProcField As Decimal
        
        ''' <summary>
        ''' XmlSerializer pairs this flag with DiscountProc by its name. When writing XML,
        ''' DiscountProc is left out unless the flag is True.
        ''' </summary>
        Private discountProcFieldSpecified As Boolean
        
        ''' <summary>
        ''' Filled only from the CodeBrand element of each entry; no code in this class compares it
        ''' with the codeBrand argument of GetDiscountGroups.
        ''' </summary>
        Private codeBrandField As String
        
        '''<remarks/>
        Public Property DiscountCode() As String
            Get
                Return Me.discountCodeField
            End Get
            Set
                Me.discountCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DiscountType() As String
            Get
                Return Me.discountTypeField
            End Get
            Set
                Me.discountTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DiscountDescription() As String
            Get
                Return Me.discountDescriptionField
            End Get
            Set
                Me.discountDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DiscountProc() As Decimal
            Get
                ' Read DiscountProcSpecified first. Without it, this getter cannot show whether
                ' the 0 it returns was ever sent.
                Return Me.discountProcField
            End Get
            Set
                Me.discountProcField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DiscountProcSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML. While reading, the serializer
                ' sets the flag True only when a DiscountProc element is present.
                Return Me.discountProcFieldSpecified
            End Get
            Set
                Me.discountProcFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CodeBrand() As String
            Get
                Return Me.codeBrandField
            End Get
            Set
                Me.codeBrandField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ANETArtInfo.WebApp.ErpService")>  _
    Public Class Discounts
        
        ''' <summary>
        ''' Stays Nothing, not an empty array, when the reply carries no discount entries. Test it
        ''' before looping.
        ''' </summary>
        Private discountField() As Discount
        
        '''<remarks/>
        Public Property Discount() As Discount()
            Get
                ' Entries keep the order they had in the XML. With the default array mapping, they
                ' are read from a Discount wrapper element that holds one Discount child per
                ' entry.
                Return Me.discountField
            End Get
            Set
                ' The setter stores the caller's array as it is, so later changes to that array
                ' show through this property.
                Me.discountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ANETArtInfo.WebApp.ErpService")>  _
    Public Class Item
        
        ''' <summary>
        ''' As in Discount, each string field here stays Nothing when its element is missing from
        ''' the reply.
        ''' </summary>
        Private itemCodeField As String
        
        Private itemDescriptionField As String
        
        Private codeBrandField As String
        
        Private discountCodeField As String
        
        ''' <summary>
        ''' Unlike DiscountProc, Price has no Specified companion, so an absent Price element reads
        ''' as 0 and cannot be told apart from a real zero price.
        ''' </summary>
        Private priceField As Decimal
        
        '''<remarks/>
        Public Property ItemCode() As String
            Get
                Return Me.itemCodeField
            End Get
            Set
                Me.itemCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ItemDescription() As String
            Get
                Return Me.itemDescriptionField
            End Get
            Set
                Me.itemDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CodeBrand() As String
            Get
                Return Me.codeBrandField
            End Get
            Set
                Me.codeBrandField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DiscountCode() As String
            Get
                Return Me.discountCodeField
            End Get
            Set
                ' Only a plain string is kept here. Nothing in this class ties it to a Discount
                ' entry, so matching it to a discount is up to the caller.
                Me.discountCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Price() As Decimal
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ANETArtInfo.WebApp.ErpService")>  _
    Public Class Items
        
        ''' <summary>
        ''' Nothing when no item entries arrive. Test it before reading Length or looping, just as
        ''' with Discounts.Discount.
        ''' </summary>
        Private itemField() As Item
        
        '''<remarks/>
        Public Property Item() As Item()
            Get
                ' Returns the stored array itself, so changing an element affects every holder of
                ' this Items object.
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetBackItems)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetBackDiscounts)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ANETArtInfo.WebApp.ErpService")>  _
    Public Class BaseGetBack
        
        ''' <summary>
        ''' These error fields are shared by both result types. The XmlInclude entries on this class
        ''' let the serializer read either subclass where a BaseGetBack is declared. A new result
        ''' type needs its own entry.
        ''' </summary>
        Private errorCodeField As Integer
        
        ''' <summary>
        ''' Like ErrorCode, this Integer reads 0 when its element is missing, so a 0 does not prove
        ''' the service sent one.
        ''' </summary>
        Private errorIdField As Integer
        
        ''' <summary>
        ''' Nothing when the reply has no ErrorMessage element.
        ''' </summary>
        Private errorMessageField As String
        
        '''<remarks/>
        Public Property ErrorCode() As Integer
            Get
                ' A call that returns without throwing still needs this checked. Both result types
                ' carry failure details here, apart from the exceptions that Invoke raises.
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ErrorId() As Integer
            Get
                Return Me.errorIdField
            End Get
            Set
                Me.errorIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ErrorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set
                Me.errorMessageField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ANETArtInfo.WebApp.ErpService")>  _
    Public Class GetBackDiscounts
        Inherits BaseGetBack
        
        ''' <summary>
        ''' Stays Nothing when the reply has no Discounts element, so guard before reading
        ''' Discounts.Discount.
        ''' </summary>
        Private discountsField As Discounts
        
        '''<remarks/>
        Public Property Discounts() As Discounts
            Get
                ' A discount lookup is fully empty only when this is Nothing or its Discount array
                ' is Nothing or has Length 0.
                Return Me.discountsField
            End Get
            Set
                Me.discountsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ANETArtInfo.WebApp.ErpService")>  _
    Public Class GetBackItems
        Inherits BaseGetBack
        
        ''' <summary>
        ''' Stays Nothing when the reply has no Items element.
        ''' </summary>
        Private itemsField As Items
        
        '''<remarks/>
        Public Property Items() As Items
            Get
                ' Check Items for Nothing, then Items.Item for Nothing, before reading any Item.
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetArticleInformationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw reply array from the base class. Result reads only index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only code in this assembly can build these arguments. Result expects the web method's
        ''' return value at index 0 of results.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor stores Error, Cancelled and UserState.
            ' RaiseExceptionIfNecessary in Result uses them: it throws a TargetInvocationException
            ' that wraps Error when the call failed, and an InvalidOperationException when the
            ' call was cancelled.
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as passed, without copying. After a failure it may be Nothing, and
            ' Result throws before indexing it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetBackItems
            Get
                ' Throws when the call failed or was cancelled. In a completion handler, check
                ' Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' This is a cast, not a conversion, so results(0) must already be a GetBackItems
                ' or Nothing.
                Return CType(Me.results(0),GetBackItems)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDiscountGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the article event arguments. Index 0 carries the GetBackDiscounts reply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so handlers only receive instances built by
        ''' OnGetDiscountGroupsOperationCompleted inside this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Makes Error, Cancelled and UserState readable through the base properties, which a
            ' handler should check before reading Result.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetBackDiscounts
            Get
                ' Same rule as the article lookup: this throws on failure or cancellation.
                Me.RaiseExceptionIfNecessary
                ' The cast expects a GetBackDiscounts or Nothing at index 0.
                Return CType(Me.results(0),GetBackDiscounts)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub GetArticleInformationCompletedEventHandler(ByVal sender As Object, ByVal e As GetArticleInformationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub GetDiscountGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As GetDiscountGroupsCompletedEventArgs)
    
End Namespace
