' Holds a SOAP client for a licence web service, plus XML-serializable data classes and
' completion-argument types for a catalogue download service. The client reads its endpoint from
' application settings when constructed. Its calls block through the base protocol's Invoke and
' unpack the returned object array by position. The data classes are field-backed property bags
' that XmlSerializer fills and writes under one fixed XML namespace; several form trees through
' subNodes arrays of their own type. Completion-argument classes that take a result array keep it,
' and on reading Result first rethrow any recorded error or cancellation, then cast element 0 to
' the declared type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ch.prinerio.connect
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LicenceService17Soap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class LicenceService17
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' VB requires the base constructor to run first, so the protocol's defaults exist
            ' before Url is replaced on the next line.
            MyBase.New
            ' The address comes from the application settings, so every new instance starts at the
            ' same endpoint. Pointing the client elsewhere is a settings change, or a later
            ' assignment to Url on one instance, which affects that instance only.
            Me.Url = Global.ZendaVia.My.MySettings.Default.ZendaVia_ch_prinerio_connect_LicenceService17
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getLicenceUnlockInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLicenceUnlockInfo(ByVal customerID As String, ByVal licenceID As String, ByVal workstationID As String, <System.Runtime.InteropServices.OutAttribute()> ByRef lui As String, <System.Runtime.InteropServices.OutAttribute()> ByRef signature As String) As Integer
            ' The name string must equal this method's own name, because the base protocol finds
            ' the SOAP metadata above by that name; renaming the method alone breaks the lookup.
            ' The three inputs go out in this order as wrapped request elements. The call blocks
            ' until the reply arrives. A SOAP fault comes back as an exception before any
            ' assignment below, so lui and signature then keep whatever the caller passed in.
            Dim results() As Object = Me.Invoke("getLicenceUnlockInfo", New Object() {customerID, licenceID, workstationID})
            ' Invoke returns the return value first, then each out parameter in declaration order,
            ' so index 1 is lui and index 2 is signature. Reordering the ByRef parameters without
            ' changing these indices would swap the two values.
            lui = CType(results(1),String)
            ' A missing signature element comes back as Nothing here rather than an empty string,
            ' so callers that verify it must test for Nothing.
            signature = CType(results(2),String)
            ' Index 0 is the service's integer return. CType from Object turns a Nothing element
            ' into 0 and throws InvalidCastException if the element cannot be converted. That cast
            ' runs after lui and signature are already assigned, so they can be set even when this
            ' line throws.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/unSubscribeWorkStation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub unSubscribeWorkStation(ByVal customerID As String, ByVal licenceID As String, ByVal workstationID As String)
            ' Nothing is read from Invoke's result, so the only sign of failure is an exception; a
            ' call that returns normally means the server accepted the request without a fault.
            Me.Invoke("unSubscribeWorkStation", New Object() {customerID, licenceID, workstationID})
        End Sub
    End Class
    
    ''' <summary>
    ''' Each delegate below gives the signature a completion handler must have: the sender and the
    ''' matching arguments type. A handler should check the arguments' Error and Cancelled before
    ''' touching any result they carry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub getSubscribedWorkStationsCompletedEventHandler(ByVal sender As Object, ByVal e As getSubscribedWorkStationsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub getLicenceInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getLicenceInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub getLicenceUnlockInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getLicenceUnlockInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub getLicenceIDsCompletedEventHandler(ByVal sender As Object, ByVal e As getLicenceIDsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub unSubscribeWorkStationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSubscribedWorkStationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Passes only the base exception, cancelled flag and user state up, so a handler of this
        ''' type can tell success from failure but receives no returned data.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getLicenceInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Like the other result-less argument types here, this one exposes Error, Cancelled and
        ''' UserState only. Its constructor is Friend, so only code in this assembly can create it.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getLicenceUnlockInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Keeps no integer, lui or signature value. A handler gets only the error, cancellation
        ''' and user-state values given to this constructor.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getLicenceIDsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Carries the same three base values and nothing more. Any identifiers a caller needs must
        ''' come from elsewhere, not from this type.
        ''' </summary>
        Friend Sub New(ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class
    
End Namespace

Namespace ch.prinerio.crbpartner
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner")>  _
    Public Class NPKRepeatPosition
        Inherits NPKNode
        
        ''' <summary>
        ''' Written as a child element named template; while it is Nothing, XmlSerializer leaves the
        ''' element out on output.
        ''' </summary>
        Private templateField As String
        
        ''' <summary>
        ''' Held as text exactly as received; no parsing or range check is applied to it here.
        ''' </summary>
        Private untilPositionField As String
        
        '''<remarks/>
        Public Property template() As String
            Get
                ' Getters and setters in these data classes only pass the field through. Any
                ' validation a caller relies on must happen outside these classes.
                Return Me.templateField
            End Get
            Set
                Me.templateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property untilPosition() As String
            Get
                Return Me.untilPositionField
            End Get
            Set
                Me.untilPositionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner")>  _
    Public Class NPKChapter
        
        ''' <summary>
        ''' Kept as a string, so a number with leading zeros or letters keeps its exact spelling
        ''' through a read and write.
        ''' </summary>
        Private numberField As String
        
        Private titleField As String
        
        ''' <summary>
        ''' An Integer field defaults to 0, so a chapter whose XML lacks this element reads as year
        ''' 0, not Nothing.
        ''' </summary>
        Private releaseYearField As Integer
        
        ''' <summary>
        ''' Like releaseYear, version defaults to 0 when the element is absent, and 0 cannot be told
        ''' apart from a real version 0.
        ''' </summary>
        Private versionField As Integer
        
        ''' <summary>
        ''' TLanguage members take values 0 to 3 in declared order, so an unset field holds 0 and
        ''' reads as Deutsch.
        ''' </summary>
        Private languageField As TLanguage
        
        ''' <summary>
        ''' Same Integer default as the other numeric fields: absent in the XML means 0.
        ''' </summary>
        Private standField As Integer
        
        ''' <summary>
        ''' The array elements may be NPKRepeatPosition instances, because that class derives from
        ''' NPKNode. Code walking the tree should test each element's runtime type before using the
        ''' template and untilPosition values.
        ''' </summary>
        Private subNodesField() As NPKNode
        
        ''' <summary>
        ''' Stays Nothing until something assigns it, so code that iterates it must test for Nothing
        ''' first.
        ''' </summary>
        Private applicationField() As NPKApplication
        
        '''<remarks/>
        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property releaseYear() As Integer
            Get
                Return Me.releaseYearField
            End Get
            Set
                Me.releaseYearField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property language() As TLanguage
            Get
                Return Me.languageField
            End Get
            Set
                Me.languageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property stand() As Integer
            Get
                Return Me.standField
            End Get
            Set
                Me.standField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property subNodes() As NPKNode()
            Get
                ' Returns the stored array reference itself; arrays are reference types, so a
                ' caller that changes an element changes this chapter's data.
                Return Me.subNodesField
            End Get
            Set
                ' Stores whatever array is given, including Nothing, without copying or checking
                ' its elements.
                Me.subNodesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property application() As NPKApplication()
            Get
                ' Same reference semantics as subNodes: the caller and this object share one array
                ' after the get or set.
                Return Me.applicationField
            End Get
            Set
                Me.applicationField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner")>  _
    Public Class NPKVersion
        
        ''' <summary>
        ''' The four fields here have the same names and types as four fields on NPKChapter, so a
        ''' version entry and a chapter can be compared field by field.
        ''' </summary>
        Private versionField As Integer
        
        Private releaseYearField As Integer
        
        ''' <summary>
        ''' Written to XML as the enum member name, such as Deutsch or English. Renaming a TLanguage
        ''' member changes the text this class writes and expects.
        ''' </summary>
        Private languageField As TLanguage
        
        ''' <summary>
        ''' Defaults to 0 when the element is missing, as every Integer field here does.
        ''' </summary>
        Private standField As Integer
        
        '''<remarks/>
        Public Property version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property releaseYear() As Integer
            Get
                Return Me.releaseYearField
            End Get
            Set
                Me.releaseYearField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property language() As TLanguage
            Get
                Return Me.languageField
            End Get
            Set
                Me.languageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property stand() As Integer
            Get
                Return Me.standField
            End Get
            Set
                Me.standField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner")>  _
    Public Class NPKChapterShort
        
        ''' <summary>
        ''' Both members are plain strings, so an instance can hold a chapter number and its display
        ''' text without any of the nested data NPKChapter carries.
        ''' </summary>
        Private numberField As String
        
        ''' <summary>
        ''' No fallback to number is applied; if the service sends no display text, this stays
        ''' Nothing.
        ''' </summary>
        Private displayField As String
        
        '''<remarks/>
        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property display() As String
            Get
                Return Me.displayField
            End Get
            Set
                Me.displayField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EKGStructure)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner")>  _
    Public Class EKGNode
        
        ''' <summary>
        ''' The XmlInclude on this class lets XmlSerializer read and write an EKGStructure wherever
        ''' an EKGNode is declared, so the subNodes array may mix both types.
        ''' </summary>
        Private numberField As String
        
        Private titleField As String
        
        Private hintField As String
        
        ''' <summary>
        ''' Recursive: each element can carry its own subNodes. For example, a node holding two
        ''' children whose subNodes are Nothing forms a tree of three nodes, so a walker stops where
        ''' it finds Nothing.
        ''' </summary>
        Private subNodesField() As EKGNode
        
        '''<remarks/>
        Public Property number() As String
            Get
                ' number, title and hint are inherited by EKGStructure, so a structure's root
                ' carries them too.
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property hint() As String
            Get
                Return Me.hintField
            End Get
            Set
                ' Stores the hint as given; an empty string and Nothing stay distinct values here.
                Me.hintField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property subNodes() As EKGNode()
            Get
                ' Returns the shared array reference, so adding children means building a new
                ' array and assigning it through the setter.
                Return Me.subNodesField
            End Get
            Set
                Me.subNodesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner")>  _
    Public Class EKGStructure
        Inherits EKGNode
        
        ''' <summary>
        ''' Adds version and language to the inherited node members, making the root of an EKG tree
        ''' itself a node with children.
        ''' </summary>
        Private versionField As Integer
        
        ''' <summary>
        ''' Left unset, this reads as Deutsch, the member with value 0.
        ''' </summary>
        Private languageField As TLanguage
        
        '''<remarks/>
        Public Property version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property language() As TLanguage
            Get
                Return Me.languageField
            End Get
            Set
                Me.languageField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner")>  _
    Public Class eBKP_ReferenceQuantity
        
        ''' <summary>
        ''' All five values are strings, so unit codes and short forms are kept exactly as sent,
        ''' with no lookup against known units.
        ''' </summary>
        Private categoryField As String
        
        Private unitReferenceField As String
        
        Private unitReferenceShortField As String
        
        ''' <summary>
        ''' Kept as text, so a code with letters and digits keeps its exact form; compare it as a
        ''' string, not as a number.
        ''' </summary>
        Private uneceCodeField As String
        
        ''' <summary>
        ''' Plain text with no link to unitReference or uneceCode is enforced here; the five fields
        ''' can disagree and nothing in this class checks them against each other.
        ''' </summary>
        Private unitField As String
        
        '''<remarks/>
        Public Property category() As String
            Get
                Return Me.categoryField
            End Get
            Set
                Me.categoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property unitReference() As String
            Get
                Return Me.unitReferenceField
            End Get
            Set
                Me.unitReferenceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property unitReferenceShort() As String
            Get
                Return Me.unitReferenceShortField
            End Get
            Set
                Me.unitReferenceShortField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property uneceCode() As String
            Get
                Return Me.uneceCodeField
            End Get
            Set
                Me.uneceCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property unit() As String
            Get
                Return Me.unitField
            End Get
            Set
                Me.unitField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner")>  _
    Public Class eBKP_Node
        
        ''' <summary>
        ''' Each node combines descriptive text, reference quantities and child nodes; none of the
        ''' fields is required by this class.
        ''' </summary>
        Private titleField As String
        
        Private costDefinitionField As String
        
        ''' <summary>
        ''' level is a String, so ordering by it is textual. For example, "10" sorts before "9" in
        ''' an ordinal comparison; convert to a number first if numeric order matters.
        ''' </summary>
        Private levelField As String
        
        ''' <summary>
        ''' Stored as text alongside level; nothing here keeps the two consistent.
        ''' </summary>
        Private levelCodeField As String
        
        Private hintField As String
        
        Private costExamplesField As String
        
        ''' <summary>
        ''' Each node carries its own array of quantities; children do not inherit their parent's
        ''' entries in this class.
        ''' </summary>
        Private referenceQuantitiesField() As eBKP_ReferenceQuantity
        
        ''' <summary>
        ''' Nests eBKP_Node inside eBKP_Node; a recursive walk ends at a node whose array is Nothing
        ''' or empty.
        ''' </summary>
        Private subNodesField() As eBKP_Node
        
        '''<remarks/>
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property costDefinition() As String
            Get
                Return Me.costDefinitionField
            End Get
            Set
                Me.costDefinitionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property level() As String
            Get
                Return Me.levelField
            End Get
            Set
                Me.levelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property levelCode() As String
            Get
                Return Me.levelCodeField
            End Get
            Set
                Me.levelCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property hint() As String
            Get
                Return Me.hintField
            End Get
            Set
                Me.hintField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property costExamples() As String
            Get
                Return Me.costExamplesField
            End Get
            Set
                Me.costExamplesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property referenceQuantities() As eBKP_ReferenceQuantity()
            Get
                ' Hands out the stored array, so callers share it with this node.
                Return Me.referenceQuantitiesField
            End Get
            Set
                Me.referenceQuantitiesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property subNodes() As eBKP_Node()
            Get
                Return Me.subNodesField
            End Get
            Set
                Me.subNodesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner")>  _
    Public Class eBKP_Structure
        
        ''' <summary>
        ''' Unlike EKGStructure, this root type does not derive from the node class: its top-level
        ''' nodes sit in subNodes, and it has no level or costDefinition of its own.
        ''' </summary>
        Private versionField As Integer
        
        Private languageField As TLanguage
        
        Private titleField As String
        
        ''' <summary>
        ''' Stored separately from title; nothing derives one from the other.
        ''' </summary>
        Private abbreviatedTitleField As String
        
        ''' <summary>
        ''' Holds the first level of the tree. Each entry's own subNodes carries the deeper levels.
        ''' </summary>
        Private subNodesField() As eBKP_Node
        
        '''<remarks/>
        Public Property version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property language() As TLanguage
            Get
                Return Me.languageField
            End Get
            Set
                Me.languageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property abbreviatedTitle() As String
            Get
                Return Me.abbreviatedTitleField
            End Get
            Set
                Me.abbreviatedTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property subNodes() As eBKP_Node()
            Get
                Return Me.subNodesField
            End Get
            Set
                Me.subNodesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner")>  _
    Public Enum TLanguage
        
        '''<remarks/>
        Deutsch
        
        '''<remarks/>
        Francais
        
        '''<remarks/>
        Italiano
        
        '''<remarks/>
        English
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub downloadBKPCompletedEventHandler(ByVal sender As Object, ByVal e As downloadBKPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub downloadAllFilesCompletedEventHandler(ByVal sender As Object, ByVal e As downloadAllFilesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class downloadBKPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw result array handed in when the asynchronous call finished. Element 0 is
        ''' the returned value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build these arguments. The base class stores
        ''' the error, cancellation flag and user state for RaiseExceptionIfNecessary.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As BKPStructure
            Get
                ' Throws before any cast if the call failed or was cancelled, so a handler that
                ' reads Result without checking Error first gets an exception instead of a partial
                ' value.
                Me.RaiseExceptionIfNecessary
                ' CType gives Nothing when element 0 is Nothing and throws InvalidCastException if
                ' it holds another type.
                Return CType(Me.results(0),BKPStructure)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getBKPVersionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same pattern as the download arguments above, but the payload is a list of integers.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The array is stored as given, with no copy; it is only read later through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer()
            Get
                ' Read Result only after confirming Error is Nothing and Cancelled is False, or
                ' this line throws.
                Me.RaiseExceptionIfNecessary
                ' Element order is whatever the service sent; nothing here sorts the integers or
                ' removes duplicates.
                Return CType(Me.results(0),Integer())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class downloadSKPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Mirrors downloadBKPCompletedEventArgs, including the BKPStructure result type.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept until Result is read; the arguments object only hands element 0 out.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As BKPStructure
            Get
                ' Repeats the error and cancellation check on every read of Result, not once.
                Me.RaiseExceptionIfNecessary
                ' The cast returns the same object reference each time Result is read, so changes
                ' a handler makes to it are visible to later readers.
                Return CType(Me.results(0),BKPStructure)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSKPVersionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Another integer-list result holder, with the same layout as the other version lists
        ''' here.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer()
            Get
                ' A failed call surfaces here as an exception wrapping the original error.
                Me.RaiseExceptionIfNecessary
                ' An empty array and Nothing are distinct outcomes: Nothing means element 0 held
                ' no array at all.
                Return CType(Me.results(0),Integer())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class downloadMKPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Its result type is also BKPStructure, so handlers for the three download results typed
        ''' BKPStructure can share code.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As BKPStructure
            Get
                ' The base check runs first, so the cast below is reached only after a call that
                ' neither failed nor was cancelled.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element 0 reaches the caller as Nothing without an exception, so
                ' handlers must test for it.
                Return CType(Me.results(0),BKPStructure)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getMKPVersionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the outcome of a version-list request as an Integer array in element 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer()
            Get
                ' Throws when the operation recorded an error or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Returns the array reference held in results, so it is shared with any other
                ' reader of Result.
                Return CType(Me.results(0),Integer())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class downloadEBKPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The result is an eBKP_Structure: a root with title, version, language and the top level
        ''' of eBKP_Node children.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As eBKP_Structure
            Get
                ' Must run before the cast, because after a failure element 0 may be missing or
                ' unusable.
                Me.RaiseExceptionIfNecessary
                ' The caller receives the whole tree at once; walking it means following subNodes
                ' from this root.
                Return CType(Me.results(0),eBKP_Structure)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getEBKPVersionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same integer-list shape as the other version results.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer()
            Get
                ' Reading Result on a cancelled call throws rather than returning Nothing.
                Me.RaiseExceptionIfNecessary
                ' The values are passed through unchanged from element 0.
                Return CType(Me.results(0),Integer())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class downloadEKGCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The result type EKGStructure is itself an EKGNode, so code that walks nodes can start at
        ''' the root.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EKGStructure
            Get
                ' Checks the stored error and cancellation state on each access.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element 0 yields Nothing, not an empty structure.
                Return CType(Me.results(0),EKGStructure)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getEKGVersionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Another version-list holder; only element 0 of the stored array is ever read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer()
            Get
                ' Ensures a failed call cannot be mistaken for an empty list.
                Me.RaiseExceptionIfNecessary
                ' The cast fails with InvalidCastException if element 0 is not an Integer array.
                Return CType(Me.results(0),Integer())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getNPKVersionYearsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds a list of year values as integers.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer()
            Get
                ' Throws for a failed or cancelled call before any value is returned.
                Me.RaiseExceptionIfNecessary
                ' The years arrive in the order the service sent them, with no sorting applied
                ' here.
                Return CType(Me.results(0),Integer())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getNPKChaptersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The result is an array of NPKChapterShort, each carrying only number and display.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As NPKChapterShort()
            Get
                ' A handler should check Error first; otherwise this line throws on failure.
                Me.RaiseExceptionIfNecessary
                ' Elements may be Nothing individually; the cast checks only the array type, not
                ' its entries.
                Return CType(Me.results(0),NPKChapterShort())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getNPKChaptersForYearCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same result type as getNPKChaptersCompletedEventArgs, so the two can share handler code
        ''' that reads NPKChapterShort arrays.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As NPKChapterShort()
            Get
                ' Rethrows the stored error as an exception wrapping it, or signals cancellation,
                ' before returning data.
                Me.RaiseExceptionIfNecessary
                ' The returned array is the one held in results, not a copy.
                Return CType(Me.results(0),NPKChapterShort())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getNPKVersionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Each NPKVersion in the result carries version, releaseYear, language and stand.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As NPKVersion()
            Get
                ' Runs the base failure check on every read.
                Me.RaiseExceptionIfNecessary
                ' Fields the service left out default to 0 and, for language, to Deutsch, so an
                ' entry with zeros may reflect missing data.
                Return CType(Me.results(0),NPKVersion())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class downloadNPKCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returns one full NPKChapter, including its subNodes tree and application array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As NPKChapter
            Get
                ' No data is returned for a cancelled or failed download; this line throws
                ' instead.
                Me.RaiseExceptionIfNecessary
                ' The whole chapter tree arrives as one object, so its size in memory follows the
                ' size of the response.
                Return CType(Me.results(0),NPKChapter)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class downloadDrawingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds an array of Drawing objects in element 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Drawing()
            Get
                ' Any error stored at completion is thrown from here.
                Me.RaiseExceptionIfNecessary
                ' An InvalidCastException here means element 0 held something other than a Drawing
                ' array.
                Return CType(Me.results(0),Drawing())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class downloadNPKGliederungCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The result is a single NPKGliederungStructure value.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As NPKGliederungStructure
            Get
                ' Throws before the cast when the operation failed.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element 0 passes through as Nothing.
                Return CType(Me.results(0),NPKGliederungStructure)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getEAVersionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Another integer-list result holder, built the same way as the others.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer()
            Get
                ' Checks for error or cancellation before exposing data.
                Me.RaiseExceptionIfNecessary
                ' Order and duplicates are left as the service sent them.
                Return CType(Me.results(0),Integer())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getElementArtenByNPKCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds an array of EA_ElementArtInfo entries in element 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EA_ElementArtInfo()
            Get
                ' A handler reading Result must be ready for the exception thrown here.
                Me.RaiseExceptionIfNecessary
                ' Returns the stored array reference, so it is shared between readers.
                Return CType(Me.results(0),EA_ElementArtInfo())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getElementArtenByBKPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Shares its result type with getElementArtenByNPKCompletedEventArgs, so handlers that
        ''' read an EA_ElementArtInfo array can serve both.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EA_ElementArtInfo()
            Get
                ' Failure or cancellation becomes an exception at this point.
                Me.RaiseExceptionIfNecessary
                ' The cast checks only that element 0 is an EA_ElementArtInfo array.
                Return CType(Me.results(0),EA_ElementArtInfo())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getElementArtenByEAGCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Its result is an EA_EAGNode array rather than the info type used by the two neighbouring
        ''' classes.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EA_EAGNode()
            Get
                ' Throws if the completed operation recorded an error.
                Me.RaiseExceptionIfNecessary
                ' Nothing in element 0 becomes a Nothing result.
                Return CType(Me.results(0),EA_EAGNode())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getElementArtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds one EA_ElementArt, not an array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EA_ElementArt
            Get
                ' Reading Result after a cancelled call throws instead of returning Nothing.
                Me.RaiseExceptionIfNecessary
                ' The object is handed out as is; later reads return the same reference.
                Return CType(Me.results(0),EA_ElementArt)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getMultipleElementArtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds an array of EA_ElementArt, the plural form of the previous class's result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EA_ElementArt()
            Get
                ' The same failure check as the single-object version.
                Me.RaiseExceptionIfNecessary
                ' An empty array and Nothing remain distinct outcomes for the caller.
                Return CType(Me.results(0),EA_ElementArt())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAllFileNamesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The result is a String array of file names.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' Throws for an error or cancellation before returning the names.
                Me.RaiseExceptionIfNecessary
                ' The names are passed through unchanged, with no sorting or deduplication.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class downloadFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The result is one Byte array, so the whole file content sits in memory at once.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' A failed transfer surfaces here as an exception rather than as an empty array.
                Me.RaiseExceptionIfNecessary
                ' The caller receives the array reference held in results; writing it to disk or
                ' parsing it is left to the caller.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class downloadAllFilesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds a LANLAVIKFile array in element 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LANLAVIKFile()
            Get
                ' Runs the base error and cancellation check before the cast below.
                Me.RaiseExceptionIfNecessary
                ' Each LANLAVIKFile entry comes from one call, so the whole set is held in memory
                ' at once.
                Return CType(Me.results(0),LANLAVIKFile())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getUnitsOfMeasureCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The result is an array of UnitOfMeasure values.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UnitOfMeasure()
            Get
                ' Throws if the operation failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' InvalidCastException results if element 0 holds another type.
                Return CType(Me.results(0),UnitOfMeasure())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class loginWithLicenceUnlockInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Unlike the other result holders in this namespace, Result here is a scalar Integer.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws before conversion if the call failed, so a failure never reads as 0
                ' through this property.
                Me.RaiseExceptionIfNecessary
                ' CInt converts a Nothing element to 0, so a missing value and a real 0 look the
                ' same to the caller.
                Return CInt(Me.results(0))
            End Get
        End Property
    End Class
End Namespace
