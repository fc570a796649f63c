' Builds the Nevada tax object. A shared constructor sets class-wide identity and date fields
' once, and each instance constructor copies them and the description lists into the base object
' before setting up employee and employer taxes.
#Region "Imports"

Imports Altevia.TaxEngine.TaxObjects

Imports Altevia.TaxEngine.pbInterfaces2

#End Region

Public NotInheritable Class alteviaNV0701
    Inherits alteviaTaxObject

#Region "Instance Variables"

    Private Shared mTaxObjId As pbTaxObjId
    Private Shared mTaxObjName As String
    Private Shared mEffectiveDate As Date
    Private Shared mImplementationDate As Date

#Region "Descriptions"
    Private Shared mEmpTaxDecs As New alteviaTaxDescriptions
    Private Shared mEmperTaxDecs As New alteviaTaxDescriptions
#End Region

    Private Shared mDeftSupRate As Double
    Private Shared mBonusRate As Double
    Private Shared mBonusRateTip As String = ""

#End Region
    ''' <summary>
    ''' Runs once before the class is first used, so the shared fields are filled before any
    ''' instance copies them.
    ''' </summary>
    Shared Sub New()

        Init()
    End Sub

    Private Shared Sub Init()

        mTaxObjId = pbTaxObjId.NV

        mTaxObjName = "Nevada"

        mEffectiveDate = DateChange.ChangeDate("1-1-2007")
        mImplementationDate = DateChange.ChangeDate("1-1-2007")


        InitWH()
        InitOtherTaxes()

    End Sub

    Private Shared Sub InitWH()


    End Sub

    Private Shared Sub InitOtherTaxes()

    End Sub
    Friend Sub New(ByVal IsDemo As Boolean)

        mIsDemo = IsDemo

        ' MyBase is needed because these shared fields hide the base fields of the same names.
        MyBase.mImplementationDate = mImplementationDate
        MyBase.mTaxObjId = mTaxObjId
        MyBase.mTaxObjName = mTaxObjName
        MyBase.mEffectiveDate = mEffectiveDate

        MyBase.mEmpTaxDecs = mEmpTaxDecs
        MyBase.mEmperTaxDecs = mEmperTaxDecs

        ' Runs after the base fields are assigned.
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub


End Class
