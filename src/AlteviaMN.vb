' Defines three Minnesota withholding tax objects that differ by implementation date.
' alteviaMN1302 and alteviaMN1303 each build their tables once, in a shared constructor. Init sets
' the rates and dates, then InitWH creates one bracket definition with Single and Married tables,
' wraps it in a withholding description, and attaches the status, exemptions, flat-percent and
' added-withholding prompts. Each instance constructor then hands those shared values to the
' alteviaTaxObject base before calling the base setup methods. alteviaMN1301 keeps no shared state
' and sets only its identity and dates on the base.
Imports Altevia.TaxEngine.pbInterfaces2
Imports Altevia.TaxEngine.TaxObjects

Public NotInheritable Class alteviaMN1302
    Inherits alteviaTaxObject

    ''' <summary>
    ''' These shared fields are filled once by the shared constructor and read by every instance
    ''' constructor, so all instances of this class get the same descriptions and rates.
    ''' </summary>
    Private Shared mTaxObjId As pbTaxObjId
    Private Shared mTaxObjName As String
    Private Shared mEffectiveDate As Date
    Private Shared mImplementationDate As Date
    Private Shared mEmpTaxDecs As New alteviaTaxDescriptions
    Private Shared mEmperTaxDecs As New alteviaTaxDescriptions
    Private Shared mDeftSupRate As Double
    Private Shared mBonusRate As Double
    Private Shared mBonusRateTip As String = ""
    ''' <summary>
    ''' Used only as the associated value of the Exemptions prompt.
    ''' </summary>
    Private Const mStdAllow As Double = 3900

    Shared Sub New()
        ' Runs once, before the first instance is created or a shared member is used, so the
        ' tables below are built a single time per class.
        Init()
    End Sub

    Private Shared Sub Init()
        mTaxObjId = pbTaxObjId.MinnesotaState
        mTaxObjName = "Minnesota"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("6-20-2013")
        mDeftSupRate = 0.0625
        mBonusRate = 0.0625
        mBonusRateTip = ""

        ' The rates are set first because InitWH copies mDeftSupRate into the definition's default
        ' rate and into the flat-percent prompt's default.
        InitWH()
        InitOtherTaxes()
    End Sub

    Private Shared Sub InitWH()
        Dim xDef As alteviaTaxDefinition = Nothing
        Dim vTable As alteviaTaxTable = Nothing
        Dim xDesc As alteviaTaxDescription = Nothing
        Dim xPickList As alteviaPickList = Nothing
        Dim xF As alteviaPrompt = Nothing
        Dim xS As alteviaPrompt = Nothing

        xDef = New alteviaTaxDefinition
        xDef.TaxRateType = pbTaxRateType.Bracket
        xDef.Name = "W/H"
        xDef.ReqWholeDollarRound = False
        xDef.DeftRate = mDeftSupRate
        xDef.PreTaxRec = New alteviaPreTaxRecognizer(True)

        ' Single
        vTable = xDef.TaxTables.Add("S")
        ' Rows run from the highest threshold down to 0. Each base amount is the tax built up at
        ' the lower rates to that row's threshold: (26470 - 2200) * 0.0535 = 1298.45, and 1298.45
        ' + (81930 - 26470) * 0.0705 = 5208.38. Changing one threshold or rate therefore means
        ' recomputing every base amount above it.
        vTable.Add(152200, 10724.58, 0.0985)
        vTable.Add(81930, 5208.38, 0.0785)
        vTable.Add(26470, 1298.45, 0.0705)
        vTable.Add(2200, 0, 0.0535)
        ' The zero row covers amounts below 2200, at no tax.
        vTable.Add(0, 0, 0)
        ' Married
        vTable = xDef.TaxTables.Add("M")
        ' Married rows follow the same cumulative rule: (41730 - 6250) * 0.0535 = 1898.18, and
        ' 1898.18 + (147210 - 41730) * 0.0705 = 9334.52.
        vTable.Add(256250, 17894.16, 0.0985)
        vTable.Add(147210, 9334.52, 0.0785)
        vTable.Add(41730, 1898.18, 0.0705)
        vTable.Add(6250, 0, 0.0535)
        vTable.Add(0, 0, 0)

        xDesc = New alteviaTaxDescription
        xDesc.ExcludeCode = pbExclude.Std
        xDesc.ShortName = "W/H"
        mEmpTaxDecs.Add(xDesc)
        xDesc.LongName = "Withholding Tax"
        xDesc.TaxDefinitions = New alteviaTaxDefinitions
        xDesc.TaxType = pbTaxType.WH
        xDesc.TaxDefinitions.Add(xDef)

        ' The keys S and M match the names of the two bracket tables above, while L and X have no
        ' table of their own.
        xPickList = New alteviaPickList
        xPickList.Add("S", "Single")
        xPickList.Add("M", "Married")
        xPickList.Add("L", "L-Flat %")
        xPickList.Add("X", "Exempt")

        xS = New alteviaPrompt
        xS.PickList = xPickList
        xS.Desc = "Status"
        xS.Type = pbPromptType.BuiltIn
        xS.ValueType = pbPromptValueType.String
        xS.DeftValue = "M"
        xDesc.UIPrompts.Add(xS)

        xF = New alteviaPrompt
        xF.Desc = "Exemptions"
        xF.Type = pbPromptType.Input
        xF.SubType = pbPromptSubType.Number
        xF.ValueType = pbPromptValueType.Double
        xF.DeftValue = 0
        xF.AssocValue = mStdAllow
        xF.PromptWhen = pbPromptWhen.State
        xF.DependentsOnPrompt = xS
        ' The exemptions prompt is tied to the status prompt through the values X and L, the
        ' exempt and flat-percent choices, and it carries the 3900 standard allowance as its
        ' associated value.
        xF.DependentsOnValuesArray = New ArrayList(2)
        xF.DependentsOnValuesArray.Add("X")
        xF.DependentsOnValuesArray.Add("L")
        xDesc.UIPrompts.Add(xF)

        xF = New alteviaPrompt
        xF.Desc = "Flat %"
        xF.Type = pbPromptType.FlatRate
        xF.ValueType = pbPromptValueType.Percent
        xF.DeftValue = mDeftSupRate
        xF.PromptWhen = pbPromptWhen.Calc
        ' This prompt is tied to the status prompt through L alone, the flat-percent choice, and
        ' it defaults to the same 6.25 percent as the definition's default rate.
        xF.DependentsOnPrompt = xS
        xF.DependentsOnValuesArray = New ArrayList(1)
        xF.DependentsOnValuesArray.Add("L")
        xDesc.UIPrompts.Add(xF)

        xF = New alteviaPrompt
        xF.Desc = "Added W/H"
        xF.Type = pbPromptType.AddedWH
        xF.ValueType = pbPromptValueType.Number
        xF.DeftValue = 0
        xDesc.UIPrompts.Add(xF)
    End Sub

    Private Shared Sub InitOtherTaxes()
    End Sub

    ''' <summary>
    ''' Copies the shared values into the base fields and sets the guide and W-4MN names. Only then
    ''' does it call the base setup methods, so they run after every base field holds this release's
    ''' values.
    ''' </summary>
    Friend Sub New(ByVal IsDemo As Boolean)
        MyBase.New()
        mIsDemo = IsDemo
        MyBase.mImplementationDate = mImplementationDate
        MyBase.mTaxObjId = mTaxObjId
        MyBase.mTaxObjName = mTaxObjName
        MyBase.mEffectiveDate = mEffectiveDate
        MyBase.mEmpTaxDecs = mEmpTaxDecs
        MyBase.mEmperTaxDecs = mEmperTaxDecs
        MyBase.mDeftSupRate = mDeftSupRate
        MyBase.mBonusRate = mBonusRate
        MyBase.mBonusRateTip = mBonusRateTip

        mTaxGuideLink = "http://www.revenue.state.mn.us/Forms_and_Instructions/2012/wh_tables_13.pdf"
        mTaxGuideName = "Withholding Instructions"
        mW4Link = "http://www.revenue.state.mn.us/Forms_and_Instructions/w-4mn.pdf"
        mW4Name = "W-4MN"

        InitEmpTaxes()
        InitEmperTaxes()
    End Sub

End Class

Public NotInheritable Class alteviaMN1303
    Inherits alteviaTaxObject

    Private Shared mTaxObjId As pbTaxObjId
    Private Shared mTaxObjName As String
    Private Shared mEffectiveDate As Date
    Private Shared mImplementationDate As Date
    Private Shared mEmpTaxDecs As New alteviaTaxDescriptions
    Private Shared mEmperTaxDecs As New alteviaTaxDescriptions
    Private Shared mDeftSupRate As Double
    Private Shared mBonusRate As Double
    Private Shared mBonusRateTip As String = ""
    Private Const mStdAllow As Double = 3900

    ''' <summary>
    ''' As in alteviaMN1302, this builds the class's tables once. Each class declares its own shared
    ''' fields, so neither class sees the other's descriptions.
    ''' </summary>
    Shared Sub New()
        Init()
    End Sub

    Private Shared Sub Init()
        mTaxObjId = pbTaxObjId.MinnesotaState
        mTaxObjName = "Minnesota"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        ' The effective date is the same as in alteviaMN1302, but the implementation date is
        ' later, which separates the two releases.
        mImplementationDate = DateChange.ChangeDate("9-15-2013")
        ' The rates must be set before InitWH runs, because it reads mDeftSupRate.
        mDeftSupRate = 0.0625

        mBonusRate = 0.0625
        mBonusRateTip = ""

        InitWH()
        InitOtherTaxes()
    End Sub

    Private Shared Sub InitWH()
        Dim xDef As alteviaTaxDefinition = Nothing
        Dim vTable As alteviaTaxTable = Nothing

        Dim xDesc As alteviaTaxDescription = Nothing
        Dim xPickList As alteviaPickList = Nothing

        Dim xF As alteviaPrompt = Nothing
        Dim xS As alteviaPrompt = Nothing

        xDef = New alteviaTaxDefinition
        xDef.TaxRateType = pbTaxRateType.Bracket
        xDef.Name = "W/H"
        xDef.ReqWholeDollarRound = False
        xDef.DeftRate = mDeftSupRate
        xDef.PreTaxRec = New alteviaPreTaxRecognizer(True)
        ' Unlike alteviaMN1302, this release flags 401k and cafeteria plan amounts for
        ' recognition before tax. The two classes otherwise build the same tables and prompts,
        ' so a bracket or prompt change must be made in both.
        xDef.PreTaxRec.RecognizePlan(pbPreTaxType._401k) = True
        xDef.PreTaxRec.RecognizePlan(pbPreTaxType._125Plan) = True

        ' Single
        vTable = xDef.TaxTables.Add("S")
        ' These are the same cumulative brackets as in alteviaMN1302. For Single, 5208.38 +
        ' (152200 - 81930) * 0.0785 = 10724.58 after rounding.
        vTable.Add(152200, 10724.58, 0.0985)
        vTable.Add(81930, 5208.38, 0.0785)
        vTable.Add(26470, 1298.45, 0.0705)
        vTable.Add(2200, 0, 0.0535)
        vTable.Add(0, 0, 0)
        ' Married
        vTable = xDef.TaxTables.Add("M")
        ' Married top row: 9334.52 + (256250 - 147210) * 0.0785 = 17894.16.
        vTable.Add(256250, 17894.16, 0.0985)
        vTable.Add(147210, 9334.52, 0.0785)
        vTable.Add(41730, 1898.18, 0.0705)
        vTable.Add(6250, 0, 0.0535)
        vTable.Add(0, 0, 0)

        xDesc = New alteviaTaxDescription
        xDesc.ExcludeCode = pbExclude.Std
        xDesc.ShortName = "W/H"
        mEmpTaxDecs.Add(xDesc)
        xDesc.LongName = "Withholding Tax"
        xDesc.TaxDefinitions = New alteviaTaxDefinitions
        xDesc.TaxType = pbTaxType.WH
        xDesc.TaxDefinitions.Add(xDef)

        xPickList = New alteviaPickList
        xPickList.Add("S", "Single")
        xPickList.Add("M", "Married")
        xPickList.Add("L", "L-Flat %")
        xPickList.Add("X", "Exempt")

        xS = New alteviaPrompt
        xS.PickList = xPickList
        xS.Desc = "Status"
        xS.Type = pbPromptType.BuiltIn
        xS.ValueType = pbPromptValueType.String
        xS.DeftValue = "M"
        xDesc.UIPrompts.Add(xS)

        xF = New alteviaPrompt
        xF.Desc = "Exemptions"
        xF.Type = pbPromptType.Input
        xF.SubType = pbPromptSubType.Number
        xF.ValueType = pbPromptValueType.Double
        xF.DeftValue = 0
        xF.AssocValue = mStdAllow
        xF.PromptWhen = pbPromptWhen.State
        xF.DependentsOnPrompt = xS
        xF.DependentsOnValuesArray = New ArrayList(2)
        xF.DependentsOnValuesArray.Add("X")
        xF.DependentsOnValuesArray.Add("L")
        xDesc.UIPrompts.Add(xF)

        xF = New alteviaPrompt
        xF.Desc = "Flat %"
        xF.Type = pbPromptType.FlatRate
        xF.ValueType = pbPromptValueType.Percent
        xF.DeftValue = mDeftSupRate
        xF.PromptWhen = pbPromptWhen.Calc
        xF.DependentsOnPrompt = xS
        xF.DependentsOnValuesArray = New ArrayList(1)
        xF.DependentsOnValuesArray.Add("L")
        xDesc.UIPrompts.Add(xF)

        xF = New alteviaPrompt
        xF.Desc = "Added W/H"
        xF.Type = pbPromptType.AddedWH
        xF.ValueType = pbPromptValueType.Number
        xF.DeftValue = 0
        xDesc.UIPrompts.Add(xF)
    End Sub

    Private Shared Sub InitOtherTaxes()
    End Sub

    ''' <summary>
    ''' Follows the same steps as the alteviaMN1302 constructor, so the base object receives this
    ''' class's later implementation date and its plan-aware withholding definition.
    ''' </summary>
    Friend Sub New(ByVal IsDemo As Boolean)
        MyBase.New()
        mIsDemo = IsDemo
        MyBase.mImplementationDate = mImplementationDate
        MyBase.mTaxObjId = mTaxObjId
        MyBase.mTaxObjName = mTaxObjName
        MyBase.mEffectiveDate = mEffectiveDate
        MyBase.mEmpTaxDecs = mEmpTaxDecs
        MyBase.mEmperTaxDecs = mEmperTaxDecs
        MyBase.mDeftSupRate = mDeftSupRate
        MyBase.mBonusRate = mBonusRate
        MyBase.mBonusRateTip = mBonusRateTip
        ' Setup Links
        mTaxGuideLink = "http://www.revenue.state.mn.us/Forms_and_Instructions/2012/wh_tables_13.pdf"
        mTaxGuideName = "Withholding Instructions"
        mW4Link = "http://www.revenue.state.mn.us/Forms_and_Instructions/w-4mn.pdf"
        mW4Name = "W-4MN"

        InitEmpTaxes()
        InitEmperTaxes()
    End Sub

End Class

''' <summary>
''' Unlike the other two classes, this one has no shared tables. It sets the base fields directly in
''' its instance constructor, uses pbTaxObjId.MN rather than MinnesotaState, and gives the same date
''' for effective and implementation.
''' </summary>
Public NotInheritable Class alteviaMN1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.MN
        mTaxObjName = "Minnesota"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-1-2013")
        ' Rates, descriptions and links are not set here, so the base setup runs with whatever
        ' those base fields already hold.
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
