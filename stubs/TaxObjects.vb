' Stand-in for the tax engine's library Altevia.TaxEngine.TaxObjects, which can't be had here:
' the base classes and definition types that the catalog calls and a host reads back, nothing more.
' It calculates no tax; nothing in the catalog calls a calculation.
Namespace TaxObjects

    Public NotInheritable Class DateChange
        ''' <summary>Parses a catalog date written "M-d-yyyy".</summary>
        Public Shared Function ChangeDate(ByVal Value As String) As Date
            Return Date.ParseExact(Value, "M-d-yyyy", Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class AlteviaCatalogRevision
        Implements ICatalogRevision
        Public Property Note As String Implements ICatalogRevision.Note
        Public Property ImplementationDate As Date Implements ICatalogRevision.ImplementationDate
        Public Property EffectiveDate As Date Implements ICatalogRevision.EffectiveDate
        Public Property ReleaseDate As Date Implements ICatalogRevision.ReleaseDate
        Public Property RevisionCode As String Implements ICatalogRevision.RevisionCode
    End Class

    ''' <summary>
    ''' The licence check. No licence can be had here, so this stand-in grants no jurisdiction,
    ''' whatever the path: it always refuses.
    ''' </summary>
    Public NotInheritable Class LicCheck
        Public Sub New(ByVal LicPath As String)
        End Sub

        ''' <summary>The jurisdictions that the licence grants: none.</summary>
        Public ReadOnly Property Granted As IReadOnlyList(Of pbTaxObjId) = Array.Empty(Of pbTaxObjId)()
    End Class

    Public MustInherit Class alteviaSelector
        Protected mLic As LicCheck
        Protected mHelpFile As String
        Protected mDemo As Boolean
        Protected mRegion As Integer
        Protected mRevision As String
        Protected mTaxYear As Integer
        Protected mCatalogRevisions As List(Of ICatalogRevision)
        Private ReadOnly mAuthorized As New HashSet(Of pbTaxObjId)

        ''' <summary>Authorizes what the licence in mLic grants.</summary>
        Protected Sub Initialize()
            mAuthorized.UnionWith(mLic.Granted)
        End Sub

        ''' <summary>Authorizes the one jurisdiction that the host handed in as mRegion.</summary>
        Protected Sub PbInitialize()
            mAuthorized.Add(CType(mRegion, pbTaxObjId))
        End Sub

        Protected Function IsValid(ByVal ObjId As pbTaxObjId) As Boolean
            Return mAuthorized.Contains(ObjId)
        End Function

        Public MustOverride Function SelectByEffectivityDate(ByVal ObjId As pbTaxObjId, ByVal EffDate As Date) As ITaxObject
        Public MustOverride Function SelectByImplementationDate(ByVal ObjId As pbTaxObjId, ByVal ImpDate As Date) As ITaxObject

        Public ReadOnly Property Revision As String
            Get
                Return mRevision
            End Get
        End Property

        Public ReadOnly Property TaxYear As Integer
            Get
                Return mTaxYear
            End Get
        End Property
    End Class

    Public MustInherit Class alteviaTaxObject
        Implements ITaxObject
        Protected mIsDemo As Boolean
        Protected mTaxObjId As pbTaxObjId
        Protected mTaxObjName As String
        Protected mEffectiveDate As Date
        Protected mImplementationDate As Date
        Protected mEmpTaxDecs As New alteviaTaxDescriptions
        Protected mEmperTaxDecs As New alteviaTaxDescriptions
        Protected mDeftSupRate As Double
        Protected mBonusRate As Double
        Protected mBonusRateTip As String
        Protected mTaxGuideLink As String
        Protected mTaxGuideName As String
        Protected mW4Link As String
        Protected mW4Name As String
        Private mEmpTaxes As IList = New ArrayList
        Private mEmperTaxes As IList = New ArrayList

        ''' <summary>Builds this instance's employee taxes from mEmpTaxDecs.</summary>
        Protected Sub InitEmpTaxes()
            mEmpTaxes = New ArrayList(mEmpTaxDecs)
        End Sub

        ''' <summary>Builds this instance's employer taxes from mEmperTaxDecs.</summary>
        Protected Sub InitEmperTaxes()
            mEmperTaxes = New ArrayList(mEmperTaxDecs)
        End Sub

        Public ReadOnly Property TaxObjId As pbTaxObjId Implements ITaxObject.TaxObjId
            Get
                Return mTaxObjId
            End Get
        End Property

        Public ReadOnly Property TaxObjName As String Implements ITaxObject.TaxObjName
            Get
                Return mTaxObjName
            End Get
        End Property

        Public ReadOnly Property EffectiveDate As Date Implements ITaxObject.EffectiveDate
            Get
                Return mEffectiveDate
            End Get
        End Property

        Public ReadOnly Property ImplementationDate As Date Implements ITaxObject.ImplementationDate
            Get
                Return mImplementationDate
            End Get
        End Property

        Public ReadOnly Property EmpTaxes As IList Implements ITaxObject.EmpTaxes
            Get
                Return mEmpTaxes
            End Get
        End Property

        Public ReadOnly Property EmperTaxes As IList Implements ITaxObject.EmperTaxes
            Get
                Return mEmperTaxes
            End Get
        End Property
    End Class

    Public Class alteviaTaxDescriptions
        Inherits List(Of alteviaTaxDescription)
    End Class

    Public Class alteviaTaxDefinitions
        Inherits List(Of alteviaTaxDefinition)
    End Class

    Public Class alteviaTaxDescription
        Public Property ExcludeCode As pbExclude
        Public Property ShortName As String
        Public Property LongName As String
        Public Property TaxType As pbTaxType
        Public Property TaxDefinitions As New alteviaTaxDefinitions
        Public ReadOnly Property UIPrompts As New List(Of alteviaPrompt)
    End Class

    Public Class alteviaTaxDefinition
        Public Property TaxRateType As pbTaxRateType
        Public Property Name As String
        Public Property ReqWholeDollarRound As Boolean
        Public Property DeftRate As Double
        Public Property PreTaxRec As alteviaPreTaxRecognizer
        Public ReadOnly Property TaxTables As New alteviaTaxTables
    End Class

    Public Class alteviaTaxTables
        Inherits List(Of alteviaTaxTable)

        Public Overloads Function Add(ByVal Name As String) As alteviaTaxTable
            Dim aTable As New alteviaTaxTable With {.Name = Name}
            Add(aTable)
            Return aTable
        End Function
    End Class

    Public Class alteviaTaxTable
        Public Property Name As String
        Public ReadOnly Property Brackets As New List(Of alteviaTaxBracket)

        Public Function Add(ByVal Floor As Double, ByVal Base As Double, ByVal Rate As Double) As alteviaTaxBracket
            Dim aBracket As New alteviaTaxBracket With {.Floor = Floor, .Base = Base, .Rate = Rate}
            Brackets.Add(aBracket)
            Return aBracket
        End Function
    End Class

    Public Class alteviaTaxBracket
        Public Property Floor As Double
        Public Property Base As Double
        Public Property Rate As Double
    End Class

    ''' <summary>The codes and descriptions of a prompt's choices, in the order added.</summary>
    Public Class alteviaPickList
        Inherits List(Of KeyValuePair(Of String, String))

        Public Overloads Sub Add(ByVal Code As String, ByVal Desc As String)
            Add(New KeyValuePair(Of String, String)(Code, Desc))
        End Sub
    End Class

    Public Class alteviaPrompt
        Public Property PickList As alteviaPickList
        Public Property Desc As String
        Public Property [Type] As pbPromptType
        Public Property SubType As pbPromptSubType
        Public Property ValueType As pbPromptValueType
        Public Property DeftValue As Object
        Public Property AssocValue As Object
        Public Property PromptWhen As pbPromptWhen
        Public Property DependentsOnPrompt As alteviaPrompt
        Public Property DependentsOnValuesArray As ArrayList
    End Class

    Public Class alteviaPreTaxRecognizer
        Private ReadOnly mRecognized As New HashSet(Of pbPreTaxType)

        ''' <summary>The flag that the catalog passes in, kept as given.</summary>
        Public ReadOnly Flag As Boolean

        Public Sub New(ByVal Flag As Boolean)
            Me.Flag = Flag
        End Sub

        ''' <summary>Whether amounts of this pre-tax plan are recognized before tax; False until set.</summary>
        Public Property RecognizePlan(ByVal Plan As pbPreTaxType) As Boolean
            Get
                Return mRecognized.Contains(Plan)
            End Get
            Set(ByVal value As Boolean)
                If value Then mRecognized.Add(Plan) Else mRecognized.Remove(Plan)
            End Set
        End Property
    End Class

End Namespace
