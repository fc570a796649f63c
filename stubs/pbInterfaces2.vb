' Stand-in for the tax engine's library Altevia.TaxEngine.pbInterfaces2, which can't be had here:
' the enums and interfaces that the catalog uses and a host reads back, nothing more.
Namespace pbInterfaces2

    Public Enum pbTaxObjId
        Federal
        UniversalTaxCalculator
        AL
        AK
        AZ
        AR
        CA
        CO
        CT
        DE
        DC
        FL
        GA
        HI
        ID
        IL
        [IN]
        IA
        KS
        KY
        LA
        [ME]
        MD
        MA
        MI
        MN
        MinnesotaState = MN
        MS
        MO
        MT
        NE
        NV
        NH
        NJ
        NM
        NY
        NC
        ND
        OH
        OK
        [OR]
        PA
        PR
        RI
        SD
        SC
        TN
        TX
        UT
        VT
        VA
        WA
        WV
        WI
        WY
    End Enum

    Public Enum pbTaxRateType
        Bracket
    End Enum

    Public Enum pbExclude
        Std
    End Enum

    Public Enum pbTaxType
        WH
    End Enum

    Public Enum pbPromptType
        BuiltIn
        Input
        FlatRate
        AddedWH
    End Enum

    Public Enum pbPromptSubType
        Number
    End Enum

    Public Enum pbPromptValueType
        [String]
        [Double]
        Percent
        Number
    End Enum

    Public Enum pbPromptWhen
        State
        Calc
    End Enum

    Public Enum pbPreTaxType
        _401k
        _125Plan
    End Enum

    Public Interface ICatalogRevision
        ReadOnly Property Note As String
        ReadOnly Property ImplementationDate As Date
        ReadOnly Property EffectiveDate As Date
        ReadOnly Property ReleaseDate As Date
        ReadOnly Property RevisionCode As String
    End Interface

    Public Interface ITaxObject
        ReadOnly Property TaxObjId As pbTaxObjId
        ReadOnly Property TaxObjName As String
        ReadOnly Property EffectiveDate As Date
        ReadOnly Property ImplementationDate As Date
        ReadOnly Property EmpTaxes As IList
        ReadOnly Property EmperTaxes As IList
    End Interface

End Namespace
