' Defines the data classes that an XmlSerializer maps to and from elements in one partner XML
' namespace, so documents can be read and written as typed objects. Every class is a set of
' private fields behind get/set properties, with no validation and no defaults beyond the
' language's own. Several classes form trees by holding arrays of their own base type (BKPNode,
' NPKGliederung, NPKNode, NPKApplication). On those classes, XmlInclude attributes tell the
' serializer which derived classes may appear in such arrays, and each such item carries an
' xsi:type attribute. Other classes nest flat arrays of child records, and no call order between
' any members is required.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ch.prinerio.crbpartner

    ''' <summary>
    ''' A BKPNode that also carries version and language. Because the inherited subNodes is typed
    ''' BKPNode, the children below a BKPStructure are plain nodes unless the XML marks one with
    ''' xsi:type as BKPStructure, which the XmlInclude on BKPNode permits.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class BKPStructure
        Inherits BKPNode

        ''' <summary>
        ''' An Int32 that defaults to 0. There is no companion Specified member, so XmlSerializer
        ''' writes it on every serialization: an object built without setting it goes out as version
        ''' 0, and a document that lacks the element reads back as 0 too.
        ''' </summary>
        Private versionField As Integer

        ''' <summary>
        ''' Stays at TLanguage's default value until assigned. Nothing here checks that a
        ''' structure's language agrees with anything in the nodes below it.
        ''' </summary>
        Private languageField As TLanguage

        Public Property version() As Integer
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As Integer)
                ' Accepts any Int32, negatives included; no comparison with other versions happens
                ' here.
                Me.versionField = value
            End Set
        End Property

        Public Property language() As TLanguage
            Get
                Return Me.languageField
            End Get
            Set(ByVal value As TLanguage)
                Me.languageField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One node of a tree: number, title, description and hint describe it, and subNodes holds its
    ''' children, so the depth has no fixed limit. The XmlInclude lets the serializer accept
    ''' BKPStructure wherever BKPNode is declared, including inside subNodes, where such an item is
    ''' written as a BKPNode element with an xsi:type attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(BKPStructure))>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class BKPNode

        ''' <summary>
        ''' Kept as String, so a value such as "021.3" comes back exactly as read, leading zero and
        ''' dot included. Any ordering or parent lookup by number has to be done by callers on the
        ''' text.
        ''' </summary>
        Private numberField As String

        Private titleField As String

        ''' <summary>
        ''' A null string is left out of the XML on write and stays Nothing on read when its element
        ''' is absent. An empty element reads back as an empty string, so Nothing and "" arrive as
        ''' distinct cases.
        ''' </summary>
        Private descriptionField As String

        Private hintField As String

        ''' <summary>
        ''' Nothing when the element is absent, and a zero-length array when an empty wrapper
        ''' element is present. A leaf can therefore arrive either way, and a recursive walk must
        ''' check for Nothing before it iterates.
        ''' </summary>
        Private subNodesField() As BKPNode

        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set(ByVal value As String)
                Me.numberField = value
            End Set
        End Property

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        Public Property hint() As String
            Get
                Return Me.hintField
            End Get
            Set(ByVal value As String)
                Me.hintField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns and stores the array reference itself without copying it. Editing items of the
        ''' returned array changes this node's children directly, and one array assigned to two
        ''' nodes is shared by both.
        ''' </summary>
        Public Property subNodes() As BKPNode()
            Get
                Return Me.subNodesField
            End Get
            Set(ByVal value As BKPNode())
                Me.subNodesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A titled code that UnitOfMeasure lists in its references array; both members are free text,
    ''' and no format is enforced here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class StandardReference

        Private titleField As String

        Private codeField As String

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set(ByVal value As String)
                Me.codeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A unit with two symbol forms, symbol and symbolNPK, plus a title and a list of
    ''' StandardReference entries. The two symbols are stored independently, and nothing here keeps
    ''' them consistent or requires either to be set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class UnitOfMeasure

        Private symbolField As String

        Private symbolNPKField As String

        Private titleField As String

        ''' <summary>
        ''' Serialized as a references wrapper element holding one StandardReference element per
        ''' item, in array order. On read, the order of the document is kept.
        ''' </summary>
        Private referencesField() As StandardReference

        Public Property symbol() As String
            Get
                Return Me.symbolField
            End Get
            Set(ByVal value As String)
                Me.symbolField = value
            End Set
        End Property

        ''' <summary>
        ''' Set separately from symbol, so changing one leaves the other as it was.
        ''' </summary>
        Public Property symbolNPK() As String
            Get
                Return Me.symbolNPKField
            End Get
            Set(ByVal value As String)
                Me.symbolNPKField = value
            End Set
        End Property

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property references() As StandardReference()
            Get
                Return Me.referencesField
            End Get
            Set(ByVal value As StandardReference())
                Me.referencesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' LANLAVIKFile pairs a name with raw bytes. Nothing here checks that name is set or that contents
    ''' is non-empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class LANLAVIKFile

        ''' <summary>
        ''' Free text carried next to the bytes; nothing here derives it from contents or compares
        ''' it with them.
        ''' </summary>
        Private nameField As String

        Private contentsField() As Byte

        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        ''' <summary>
        ''' The base64Binary data type makes XmlSerializer write the bytes as base64 text, four
        ''' characters for each started group of three bytes: 1,000 bytes make 334 groups, or 1,336
        ''' characters. The whole array is held in memory on both write and read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>
        Public Property contents() As Byte()
            Get
                Return Me.contentsField
            End Get
            Set(ByVal value() As Byte)
                Me.contentsField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Refers to a media item by id, version and language only, and carries no content of its own.
    ''' EA_ElementArt lists these in its media array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class MediaLink

        ''' <summary>
        ''' Kept as String, so ids are compared as text: two ids that differ only in case or
        ''' surrounding spaces are different values here.
        ''' </summary>
        Private idField As String

        Private versionField As Integer

        ''' <summary>
        ''' Together with id and version, this forms the same triple that EA_ElementArt and
        ''' EA_ElementArtInfo hold; nothing here links a MediaLink to either of them.
        ''' </summary>
        Private languageField As TLanguage

        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property version() As Integer
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As Integer)
                Me.versionField = value
            End Set
        End Property

        Public Property language() As TLanguage
            Get
                Return Me.languageField
            End Get
            Set(ByVal value As TLanguage)
                Me.languageField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds only a title. EA_ElementArt keeps an array of these, and since there is one field, two
    ''' signets with the same title cannot be told apart by content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class EA_Signet

        Private titleField As String

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Per-material figures that EA_NPKUsage lists in materialInfo: six pairs of elimination and
    ''' fabrication values, plus density, lambda and heat storage capacity, all Double. No totals or
    ''' units are stored or derived here. A sum of a pair, such as ubpElimination 120 plus
    ''' ubpFabrication 880 giving 1000, is left to callers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class EA_MaterialInfo

        Private titleField As String

        ''' <summary>
        ''' Every Double in this class defaults to 0.0 and, with no Specified companion, is written
        ''' on every serialization. A material with no known value therefore goes out as 0, which
        ''' cannot be told apart from a measured zero.
        ''' </summary>
        Private ubpEliminationField As Double

        Private ubpFabricationField As Double

        Private primaryEnergyGlobalEliminationField As Double

        Private primaryEnergyGlobalFabricationField As Double

        Private greenhouseEffectEliminationField As Double

        Private greenhouseEffectFabricationField As Double

        Private primaryEnergyNonRenewableEliminationField As Double

        Private primaryEnergyNonRenewableFabricationField As Double

        Private energyFossilEliminationField As Double

        Private energyFossilFabricationField As Double

        ''' <summary>
        ''' XmlSerializer writes Doubles as invariant-culture round-trip text, so 0.1 is written as
        ''' "0.1" with a dot whatever the thread culture. NaN and the infinities are written as NaN
        ''' and INF and read back the same way.
        ''' </summary>
        Private indicatorEliminationField As Double

        Private indicatorFabricationField As Double

        ''' <summary>
        ''' Stored without a unit; nothing here converts it or checks its range, so a negative value
        ''' passes through unchanged.
        ''' </summary>
        Private densityField As Double

        Private lambdaField As Double

        Private heatStorageCapacityField As Double

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property ubpElimination() As Double
            Get
                Return Me.ubpEliminationField
            End Get
            Set(ByVal value As Double)
                Me.ubpEliminationField = value
            End Set
        End Property

        Public Property ubpFabrication() As Double
            Get
                Return Me.ubpFabricationField
            End Get
            Set(ByVal value As Double)
                Me.ubpFabricationField = value
            End Set
        End Property

        Public Property primaryEnergyGlobalElimination() As Double
            Get
                Return Me.primaryEnergyGlobalEliminationField
            End Get
            Set(ByVal value As Double)
                Me.primaryEnergyGlobalEliminationField = value
            End Set
        End Property

        Public Property primaryEnergyGlobalFabrication() As Double
            Get
                Return Me.primaryEnergyGlobalFabricationField
            End Get
            Set(ByVal value As Double)
                Me.primaryEnergyGlobalFabricationField = value
            End Set
        End Property

        Public Property greenhouseEffectElimination() As Double
            Get
                Return Me.greenhouseEffectEliminationField
            End Get
            Set(ByVal value As Double)
                Me.greenhouseEffectEliminationField = value
            End Set
        End Property

        Public Property greenhouseEffectFabrication() As Double
            Get
                Return Me.greenhouseEffectFabricationField
            End Get
            Set(ByVal value As Double)
                Me.greenhouseEffectFabricationField = value
            End Set
        End Property

        Public Property primaryEnergyNonRenewableElimination() As Double
            Get
                Return Me.primaryEnergyNonRenewableEliminationField
            End Get
            Set(ByVal value As Double)
                Me.primaryEnergyNonRenewableEliminationField = value
            End Set
        End Property

        Public Property primaryEnergyNonRenewableFabrication() As Double
            Get
                Return Me.primaryEnergyNonRenewableFabricationField
            End Get
            Set(ByVal value As Double)
                Me.primaryEnergyNonRenewableFabricationField = value
            End Set
        End Property

        Public Property energyFossilElimination() As Double
            Get
                Return Me.energyFossilEliminationField
            End Get
            Set(ByVal value As Double)
                Me.energyFossilEliminationField = value
            End Set
        End Property

        Public Property energyFossilFabrication() As Double
            Get
                Return Me.energyFossilFabricationField
            End Get
            Set(ByVal value As Double)
                Me.energyFossilFabricationField = value
            End Set
        End Property

        Public Property indicatorElimination() As Double
            Get
                Return Me.indicatorEliminationField
            End Get
            Set(ByVal value As Double)
                Me.indicatorEliminationField = value
            End Set
        End Property

        Public Property indicatorFabrication() As Double
            Get
                Return Me.indicatorFabricationField
            End Get
            Set(ByVal value As Double)
                Me.indicatorFabricationField = value
            End Set
        End Property

        Public Property density() As Double
            Get
                Return Me.densityField
            End Get
            Set(ByVal value As Double)
                Me.densityField = value
            End Set
        End Property

        Public Property lambda() As Double
            Get
                Return Me.lambdaField
            End Get
            Set(ByVal value As Double)
                Me.lambdaField = value
            End Set
        End Property

        Public Property heatStorageCapacity() As Double
            Get
                Return Me.heatStorageCapacityField
            End Get
            Set(ByVal value As Double)
                Me.heatStorageCapacityField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Pairs a variable number with its text and is used in EA_NPKUsage.variables. varNumber is
    ''' kept as text, so leading zeros survive a round trip.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class EA_NPKVariablenText

        Private varNumberField As String

        Private textField As String

        Public Property varNumber() As String
            Get
                Return Me.varNumberField
            End Get
            Set(ByVal value As String)
                Me.varNumberField = value
            End Set
        End Property

        Public Property text() As String
            Get
                Return Me.textField
            End Get
            Set(ByVal value As String)
                Me.textField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds chapter and position numbers, a unit, a quantity and three cost-per-unit figures named
    ''' BFS, LANLAVIK and SBV, alongside arrays of variable texts and material data. No total is
    ''' computed: a caller multiplying quantity 2.5 by costPerUnitBFS 40 gets 100, but that product
    ''' is stored nowhere in this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class EA_NPKUsage

        Private idField As String

        ''' <summary>
        ''' Both numbers are strings and are set independently; nothing here checks that posNumber
        ''' belongs to chapterNumber.
        ''' </summary>
        Private chapterNumberField As String

        Private posNumberField As String

        Private displayField As String

        Private unitField As String

        ''' <summary>
        ''' The three costs sit side by side and are set independently. Nothing here chooses between
        ''' them or keeps them in any ratio, and each is 0 when unset.
        ''' </summary>
        Private costPerUnitBFSField As Double

        Private costPerUnitLANLAVIKField As Double

        Private costPerUnitSBVField As Double

        ''' <summary>
        ''' A Double, so fractional quantities such as 0.75 are allowed and binary rounding applies.
        ''' Adding 0.1 and 0.2 in code gives 0.30000000000000004, which matters if totals are
        ''' compared for equality.
        ''' </summary>
        Private quantityField As Double

        ''' <summary>
        ''' Both arrays stay Nothing unless assigned or present in the XML. A usage without material
        ''' data may therefore arrive either as Nothing or as an empty array, and readers must
        ''' handle both.
        ''' </summary>
        Private variablesField() As EA_NPKVariablenText

        Private materialInfoField() As EA_MaterialInfo

        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property chapterNumber() As String
            Get
                Return Me.chapterNumberField
            End Get
            Set(ByVal value As String)
                Me.chapterNumberField = value
            End Set
        End Property

        Public Property posNumber() As String
            Get
                Return Me.posNumberField
            End Get
            Set(ByVal value As String)
                Me.posNumberField = value
            End Set
        End Property

        Public Property display() As String
            Get
                Return Me.displayField
            End Get
            Set(ByVal value As String)
                Me.displayField = value
            End Set
        End Property

        Public Property unit() As String
            Get
                Return Me.unitField
            End Get
            Set(ByVal value As String)
                Me.unitField = value
            End Set
        End Property

        Public Property costPerUnitBFS() As Double
            Get
                Return Me.costPerUnitBFSField
            End Get
            Set(ByVal value As Double)
                Me.costPerUnitBFSField = value
            End Set
        End Property

        Public Property costPerUnitLANLAVIK() As Double
            Get
                Return Me.costPerUnitLANLAVIKField
            End Get
            Set(ByVal value As Double)
                Me.costPerUnitLANLAVIKField = value
            End Set
        End Property

        Public Property costPerUnitSBV() As Double
            Get
                Return Me.costPerUnitSBVField
            End Get
            Set(ByVal value As Double)
                Me.costPerUnitSBVField = value
            End Set
        End Property

        Public Property quantity() As Double
            Get
                Return Me.quantityField
            End Get
            Set(ByVal value As Double)
                Me.quantityField = value
            End Set
        End Property

        ''' <summary>
        ''' The value() As EA_NPKVariablenText form declares the same array type as value As
        ''' EA_NPKVariablenText(); both spellings appear in this file.
        ''' </summary>
        Public Property variables() As EA_NPKVariablenText()
            Get
                Return Me.variablesField
            End Get
            Set(ByVal value() As EA_NPKVariablenText)
                Me.variablesField = value
            End Set
        End Property

        Public Property materialInfo() As EA_MaterialInfo()
            Get
                Return Me.materialInfoField
            End Get
            Set(ByVal value() As EA_MaterialInfo)
                Me.materialInfoField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds a number and an Int32 structure value, and is used in EA_ElementArt.BKP09s. The
    ''' property is spelled [structure] because Structure is a reserved word in Visual Basic, while
    ''' the XML element name stays structure.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class EA_BKP09Link

        Private numberField As String

        ''' <summary>
        ''' Defaults to 0 and is written even when unset, so a link built without it carries 0.
        ''' </summary>
        Private structureField As Integer

        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set(ByVal value As String)
                Me.numberField = value
            End Set
        End Property

        Public Property [structure]() As Integer
            Get
                Return Me.structureField
            End Get
            Set(ByVal value As Integer)
                Me.structureField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Full record for an element type. It holds identity (id, version, language), display and
    ''' descriptive text, a unit with a base quantity, and three element costs and three percentage
    ''' values for BFS, LANLAVIK and SBV, plus percentageSurcharge. Four child arrays hold BKP09
    ''' links, NPK usages, signets and media links. EA_ElementArtInfo repeats its first four fields
    ''' as a short form, and nothing here converts between the two.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class EA_ElementArt

        Private idField As String

        Private versionField As Integer

        Private languageField As TLanguage

        Private displayField As String

        Private measurementField As String

        Private titleField As String

        Private descriptionField As String

        Private unitField As String

        Private ownerField As String

        ''' <summary>
        ''' A Double that defaults to 0. Nothing here divides by it; a caller dividing by a zero
        ''' base quantity gets Infinity, or NaN for 0/0, rather than an exception.
        ''' </summary>
        Private baseQuantityField As Double

        Private quantityReferenceInformationField As String

        Private remunerationField As String

        ''' <summary>
        ''' Each cost is set and serialized on its own and is not derived from the usages'
        ''' costPerUnit values, so a sum over npkUsages may differ from these figures.
        ''' </summary>
        Private elementCostPerUnitBFSField As Double

        Private elementCostPerUnitLANLAVIKField As Double

        Private elementCostPerUnitSBVField As Double

        ''' <summary>
        ''' Stored exactly as given. Whether 5 or 0.05 stands for five percent is not fixed by this
        ''' class, and no conversion happens on read or write.
        ''' </summary>
        Private percentageSurchargeField As Double

        ''' <summary>
        ''' Like the element costs, there is one value each for BFS, LANLAVIK and SBV; each is
        ''' independent and is 0 when unset.
        ''' </summary>
        Private percentageValueBFSField As Double

        Private percentageValueLANLAVIKField As Double

        Private percentageValueSBVField As Double

        ''' <summary>
        ''' XmlSerializer names the element after the property, BKP09s, in that exact case. A
        ''' document that spells it differently does not bind, and the array stays Nothing.
        ''' </summary>
        Private bKP09sField() As EA_BKP09Link

        ''' <summary>
        ''' The four arrays are independent references; each may be Nothing, empty or filled, and
        ''' the serializer keeps document order within each one.
        ''' </summary>
        Private npkUsagesField() As EA_NPKUsage

        Private signetsField() As EA_Signet

        Private mediaField() As MediaLink

        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property version() As Integer
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As Integer)
                Me.versionField = value
            End Set
        End Property

        Public Property language() As TLanguage
            Get
                Return Me.languageField
            End Get
            Set(ByVal value As TLanguage)
                Me.languageField = value
            End Set
        End Property

        Public Property display() As String
            Get
                Return Me.displayField
            End Get
            Set(ByVal value As String)
                Me.displayField = value
            End Set
        End Property

        Public Property measurement() As String
            Get
                Return Me.measurementField
            End Get
            Set(ByVal value As String)
                Me.measurementField = value
            End Set
        End Property

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        Public Property unit() As String
            Get
                Return Me.unitField
            End Get
            Set(ByVal value As String)
                Me.unitField = value
            End Set
        End Property

        Public Property owner() As String
            Get
                Return Me.ownerField
            End Get
            Set(ByVal value As String)
                Me.ownerField = value
            End Set
        End Property

        ''' <summary>
        ''' The setter takes any Double, including 0 and negatives, with no check.
        ''' </summary>
        Public Property baseQuantity() As Double
            Get
                Return Me.baseQuantityField
            End Get
            Set(ByVal value As Double)
                Me.baseQuantityField = value
            End Set
        End Property

        Public Property quantityReferenceInformation() As String
            Get
                Return Me.quantityReferenceInformationField
            End Get
            Set(ByVal value As String)
                Me.quantityReferenceInformationField = value
            End Set
        End Property

        Public Property remuneration() As String
            Get
                Return Me.remunerationField
            End Get
            Set(ByVal value As String)
                Me.remunerationField = value
            End Set
        End Property

        Public Property elementCostPerUnitBFS() As Double
            Get
                Return Me.elementCostPerUnitBFSField
            End Get
            Set(ByVal value As Double)
                Me.elementCostPerUnitBFSField = value
            End Set
        End Property

        Public Property elementCostPerUnitLANLAVIK() As Double
            Get
                Return Me.elementCostPerUnitLANLAVIKField
            End Get
            Set(ByVal value As Double)
                Me.elementCostPerUnitLANLAVIKField = value
            End Set
        End Property

        Public Property elementCostPerUnitSBV() As Double
            Get
                Return Me.elementCostPerUnitSBVField
            End Get
            Set(ByVal value As Double)
                Me.elementCostPerUnitSBVField = value
            End Set
        End Property

        Public Property percentageSurcharge() As Double
            Get
                Return Me.percentageSurchargeField
            End Get
            Set(ByVal value As Double)
                Me.percentageSurchargeField = value
            End Set
        End Property

        Public Property percentageValueBFS() As Double
            Get
                Return Me.percentageValueBFSField
            End Get
            Set(ByVal value As Double)
                Me.percentageValueBFSField = value
            End Set
        End Property

        Public Property percentageValueLANLAVIK() As Double
            Get
                Return Me.percentageValueLANLAVIKField
            End Get
            Set(ByVal value As Double)
                Me.percentageValueLANLAVIKField = value
            End Set
        End Property

        Public Property percentageValueSBV() As Double
            Get
                Return Me.percentageValueSBVField
            End Get
            Set(ByVal value As Double)
                Me.percentageValueSBVField = value
            End Set
        End Property

        Public Property BKP09s() As EA_BKP09Link()
            Get
                Return Me.bKP09sField
            End Get
            Set(ByVal value() As EA_BKP09Link)
                Me.bKP09sField = value
            End Set
        End Property

        Public Property npkUsages() As EA_NPKUsage()
            Get
                Return Me.npkUsagesField
            End Get
            Set(ByVal value() As EA_NPKUsage)
                Me.npkUsagesField = value
            End Set
        End Property

        Public Property signets() As EA_Signet()
            Get
                Return Me.signetsField
            End Get
            Set(ByVal value() As EA_Signet)
                Me.signetsField = value
            End Set
        End Property

        Public Property media() As MediaLink()
            Get
                Return Me.mediaField
            End Get
            Set(ByVal value() As MediaLink)
                Me.mediaField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A grouping entry with levelCode, title and unitId that lists element types as
    ''' EA_ElementArtInfo short forms rather than as full EA_ElementArt records. It has no
    ''' child-node array, so any nesting among these entries is not expressed by object references.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class EA_EAGNode

        Private levelCodeField As String

        Private titleField As String

        ''' <summary>
        ''' A string id, not a UnitOfMeasure reference; nothing here resolves it.
        ''' </summary>
        Private unitIdField As String

        Private elementArtenField() As EA_ElementArtInfo

        Public Property levelCode() As String
            Get
                Return Me.levelCodeField
            End Get
            Set(ByVal value As String)
                Me.levelCodeField = value
            End Set
        End Property

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property unitId() As String
            Get
                Return Me.unitIdField
            End Get
            Set(ByVal value As String)
                Me.unitIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Holds short-form entries only, so costs, usages and other details of an element type are
        ''' not reachable from a group through this array.
        ''' </summary>
        Public Property elementArten() As EA_ElementArtInfo()
            Get
                Return Me.elementArtenField
            End Get
            Set(ByVal value() As EA_ElementArtInfo)
                Me.elementArtenField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Short form of an element type: the same id, version, language and display fields as
    ''' EA_ElementArt, and nothing else. EA_EAGNode holds arrays of these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class EA_ElementArtInfo

        Private idField As String

        Private versionField As Integer

        Private languageField As TLanguage

        Private displayField As String

        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property version() As Integer
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As Integer)
                Me.versionField = value
            End Set
        End Property

        Public Property language() As TLanguage
            Get
                Return Me.languageField
            End Get
            Set(ByVal value As TLanguage)
                Me.languageField = value
            End Set
        End Property

        Public Property display() As String
            Get
                Return Me.displayField
            End Get
            Set(ByVal value As String)
                Me.displayField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A node of a numbered outline with a number, title, releaseYear and child array. The
    ''' XmlInclude lets NPKGliederungStructure appear wherever NPKGliederung is declared. Because
    ''' subNodes is typed NPKGliederung, children are plain outline nodes unless xsi:type marks them
    ''' otherwise.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKGliederungStructure))>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class NPKGliederung

        Private numberField As String

        Private titleField As String

        ''' <summary>
        ''' An Int32 that defaults to 0. Each node carries its own year, and nothing here makes
        ''' children agree with their parent.
        ''' </summary>
        Private releaseYearField As Integer

        Private subNodesField() As NPKGliederung

        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set(ByVal value As String)
                Me.numberField = value
            End Set
        End Property

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property releaseYear() As Integer
            Get
                Return Me.releaseYearField
            End Get
            Set(ByVal value As Integer)
                Me.releaseYearField = value
            End Set
        End Property

        ''' <summary>
        ''' Stores the caller's array reference directly, as in BKPNode.subNodes, so later edits to
        ''' that array show through.
        ''' </summary>
        Public Property subNodes() As NPKGliederung()
            Get
                Return Me.subNodesField
            End Get
            Set(ByVal value() As NPKGliederung)
                Me.subNodesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' An outline node with version and language added, in the same way that BKPStructure extends
    ''' BKPNode.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class NPKGliederungStructure
        Inherits NPKGliederung

        Private versionField As Integer

        Private languageField As TLanguage

        Public Property version() As Integer
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As Integer)
                Me.versionField = value
            End Set
        End Property

        Public Property language() As TLanguage
            Get
                Return Me.languageField
            End Get
            Set(ByVal value As TLanguage)
                Me.languageField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds an image as raw bytes together with its number and a declared MIME type.
    ''' NPKPositionBase refers to drawings only through its drawingID string, so no object reference
    ''' connects a position to its Drawing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class Drawing

        Private numberField As String

        ''' <summary>
        ''' Free text; nothing here restricts it to any particular set of values.
        ''' </summary>
        Private mimeTypeField As String

        Private imgDataField() As Byte

        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set(ByVal value As String)
                Me.numberField = value
            End Set
        End Property

        Public Property mimeType() As String
            Get
                Return Me.mimeTypeField
            End Get
            Set(ByVal value As String)
                Me.mimeTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same base64 encoding and size growth as LANLAVIKFile.contents. mimeType is stored
        ''' alongside, but nothing here checks that it matches the bytes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>
        Public Property imgData() As Byte()
            Get
                Return Me.imgDataField
            End Get
            Set(ByVal value() As Byte)
                Me.imgDataField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Abstract base of an application tree. MustInherit means only NPKApplicationTitle or
    ''' NPKApplicationText can be created. When reading, each element must name one of them with
    ''' xsi:type, or XmlSerializer cannot create the object and throws.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKApplicationTitle)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKApplicationText))>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public MustInherit Class NPKApplication

        Private numberField As String

        Private descriptionField As String

        ''' <summary>
        ''' A Boolean that defaults to False and is written on every serialization as true or false.
        ''' On read, 1 and 0 are accepted too, following the XML Schema boolean type.
        ''' </summary>
        Private contractRelevantField As Boolean

        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set(ByVal value As String)
                Me.numberField = value
            End Set
        End Property

        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        Public Property contractRelevant() As Boolean
            Get
                Return Me.contractRelevantField
            End Get
            Set(ByVal value As Boolean)
                Me.contractRelevantField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The only application kind with children. Its subNodes is typed NPKApplication, so a title
    ''' may mix titles and texts and nest titles to any depth, and the serializer tags each child
    ''' with xsi:type for its concrete class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class NPKApplicationTitle
        Inherits NPKApplication

        Private subNodesField() As NPKApplication

        Public Property subNodes() As NPKApplication()
            Get
                Return Me.subNodesField
            End Get
            Set(ByVal value() As NPKApplication)
                Me.subNodesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Describes one variable: number, description, hint, an Int32 entryStart, a group and a
    ''' publication code, and two string arrays named requiredNodes and disallowedNodes.
    ''' NPKNodeWithVariables holds arrays of these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class NPKVariable

        Private numberField As String

        Private descriptionField As String

        Private hintField As String

        ''' <summary>
        ''' Any Int32 is accepted, negatives included; when unset it is 0 and is still written.
        ''' </summary>
        Private entryStartField As Integer

        Private groupField As String

        Private publicationCodeField As String

        ''' <summary>
        ''' Each list serializes as a wrapper element with one string element per entry. The two
        ''' lists are kept apart, and nothing here checks for a value appearing in both or resolves
        ''' entries against any NPKNode.number.
        ''' </summary>
        Private requiredNodesField() As String

        Private disallowedNodesField() As String

        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set(ByVal value As String)
                Me.numberField = value
            End Set
        End Property

        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        Public Property hint() As String
            Get
                Return Me.hintField
            End Get
            Set(ByVal value As String)
                Me.hintField = value
            End Set
        End Property

        Public Property entryStart() As Integer
            Get
                Return Me.entryStartField
            End Get
            Set(ByVal value As Integer)
                Me.entryStartField = value
            End Set
        End Property

        Public Property group() As String
            Get
                Return Me.groupField
            End Get
            Set(ByVal value As String)
                Me.groupField = value
            End Set
        End Property

        Public Property publicationCode() As String
            Get
                Return Me.publicationCodeField
            End Get
            Set(ByVal value As String)
                Me.publicationCodeField = value
            End Set
        End Property

        Public Property requiredNodes() As String()
            Get
                Return Me.requiredNodesField
            End Get
            Set(ByVal value() As String)
                Me.requiredNodesField = value
            End Set
        End Property

        Public Property disallowedNodes() As String()
            Get
                Return Me.disallowedNodesField
            End Get
            Set(ByVal value() As String)
                Me.disallowedNodesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Abstract base of the NPK position tree. subNodes is typed NPKNode, so any listed subclass
    ''' may appear as a child and is written with xsi:type. This class's XmlInclude list is what
    ''' lets the serializer resolve those types: a new subclass placed in subNodes must be added
    ''' here too, or serialization throws.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKPositionBase)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSection)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSubSection)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKPosition)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKNodeWithVariables)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSubPositionGroup)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSubPositionSubGroup)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSubposition)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKRepeatPosition))>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public MustInherit Class NPKNode

        ''' <summary>
        ''' Text, like the other numbers here; the tree shape comes only from subNodes and not from
        ''' the digits of the number.
        ''' </summary>
        Private numberField As String

        Private titleField As String

        Private descriptionField As String

        Private subNodesField() As NPKNode

        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set(ByVal value As String)
                Me.numberField = value
            End Set
        End Property

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' Items may be of different concrete kinds within one array, so code walking the tree must
        ''' test each child's type before reading subclass members.
        ''' </summary>
        Public Property subNodes() As NPKNode()
            Get
                Return Me.subNodesField
            End Get
            Set(ByVal value() As NPKNode)
                Me.subNodesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Abstract middle layer that adds entryStart, hint, an Int32 titleReadOnly, production-norm
    ''' and publication codes, and a drawing id to NPKNode. Its XmlInclude list repeats the
    ''' subclasses below it, so the serializer also resolves them when NPKPositionBase itself is the
    ''' declared type.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSection)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSubSection)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKPosition)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKNodeWithVariables)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSubPositionGroup)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSubPositionSubGroup)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSubposition))>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public MustInherit Class NPKPositionBase
        Inherits NPKNode

        Private entryStartField As Integer

        Private hintField As String

        ''' <summary>
        ''' An Int32, not a Boolean, so a value such as 2 or -1 is kept as it is; nothing here
        ''' limits it to 0 and 1.
        ''' </summary>
        Private titleReadOnlyField As Integer

        Private prodNormCodeField As String

        Private publicationCodeField As String

        ''' <summary>
        ''' A string, not a Drawing reference. Nothing here resolves it or checks that a Drawing
        ''' with that number exists.
        ''' </summary>
        Private drawingIDField As String

        Public Property entryStart() As Integer
            Get
                Return Me.entryStartField
            End Get
            Set(ByVal value As Integer)
                Me.entryStartField = value
            End Set
        End Property

        Public Property hint() As String
            Get
                Return Me.hintField
            End Get
            Set(ByVal value As String)
                Me.hintField = value
            End Set
        End Property

        Public Property titleReadOnly() As Integer
            Get
                Return Me.titleReadOnlyField
            End Get
            Set(ByVal value As Integer)
                Me.titleReadOnlyField = value
            End Set
        End Property

        Public Property prodNormCode() As String
            Get
                Return Me.prodNormCodeField
            End Get
            Set(ByVal value As String)
                Me.prodNormCodeField = value
            End Set
        End Property

        Public Property publicationCode() As String
            Get
                Return Me.publicationCodeField
            End Get
            Set(ByVal value As String)
                Me.publicationCodeField = value
            End Set
        End Property

        Public Property drawingID() As String
            Get
                Return Me.drawingIDField
            End Get
            Set(ByVal value As String)
                Me.drawingIDField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Abstract layer that adds a variables array. Only the sub-position kinds derive from it;
    ''' sections, sub-sections and positions derive from NPKPositionBase directly and so carry no
    ''' variables.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSubPositionGroup)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSubPositionSubGroup)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NPKSubposition))>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public MustInherit Class NPKNodeWithVariables
        Inherits NPKPositionBase

        Private variablesField() As NPKVariable

        ''' <summary>
        ''' Stores and returns the array reference itself, so NPKVariable items edited through it
        ''' change the node in place.
        ''' </summary>
        Public Property variables() As NPKVariable()
            Get
                Return Me.variablesField
            End Get
            Set(ByVal value() As NPKVariable)
                Me.variablesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The only NPK node kind with prices: price1 to price3 and a unit are added on top of the
    ''' inherited variables and position fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class NPKSubposition
        Inherits NPKNodeWithVariables

        ''' <summary>
        ''' The three prices are independent Doubles that default to 0 and are always written.
        ''' Nothing here orders them, says which one applies, or derives one from another.
        ''' </summary>
        Private price1Field As Double

        Private price2Field As Double

        Private price3Field As Double

        Private unitField As String

        Public Property price1() As Double
            Get
                Return Me.price1Field
            End Get
            Set(ByVal value As Double)
                Me.price1Field = value
            End Set
        End Property

        Public Property price2() As Double
            Get
                Return Me.price2Field
            End Get
            Set(ByVal value As Double)
                Me.price2Field = value
            End Set
        End Property

        Public Property price3() As Double
            Get
                Return Me.price3Field
            End Get
            Set(ByVal value As Double)
                Me.price3Field = value
            End Set
        End Property

        Public Property unit() As String
            Get
                Return Me.unitField
            End Get
            Set(ByVal value As String)
                Me.unitField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Adds no members. Its kind is carried only by the runtime type, which XmlSerializer writes as
    ''' xsi:type, so code telling a section from a position must use TypeOf rather than inspect
    ''' fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class NPKSection
        Inherits NPKPositionBase

    End Class

    ''' <summary>
    ''' Has the same fields as NPKSection and NPKPosition; only the type tells them apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class NPKSubSection
        Inherits NPKPositionBase

    End Class

    ''' <summary>
    ''' Adds nothing to NPKPositionBase, so a position holds no variables or prices of its own;
    ''' those appear only on the sub-position kinds beneath it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class NPKPosition
        Inherits NPKPositionBase

    End Class

    ''' <summary>
    ''' Has variables but, unlike NPKSubposition, no prices or unit; otherwise it is distinguished
    ''' only by its type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class NPKSubPositionGroup
        Inherits NPKNodeWithVariables

    End Class

    ''' <summary>
    ''' Same members as NPKSubPositionGroup; the serializer keeps the two apart only by xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class NPKSubPositionSubGroup
        Inherits NPKNodeWithVariables

    End Class

    ''' <summary>
    ''' Leaf kind of the application tree. It has no subNodes property, so a text entry holds no
    ''' children, and only its inherited number, description and contractRelevant carry data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.crbnet.ch/crbox_partner"), Serializable()>
    Public Class NPKApplicationText
        Inherits NPKApplication

    End Class

End Namespace
