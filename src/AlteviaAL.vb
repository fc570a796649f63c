''' <summary>
''' Defines two Alabama objects for pbTaxObjId.AL whose constructors differ only in dates. Each sets
''' identity and dates, then runs the inherited initializers; this one dates from 1-1-2008.
''' </summary>
Public NotInheritable Class alteviaAL0801
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.AL
        mTaxObjName = "Alabama"
        mEffectiveDate = DateChange.ChangeDate("1-1-2008")
        mImplementationDate = DateChange.ChangeDate("1-1-2008")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Effective 1-1-2013 and implemented 2-19-2013, so a 2-1-2013 lookup has passed the first date but
''' not the second.
''' </summary>
Public NotInheritable Class alteviaAL1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.AL
        mTaxObjName = "Alabama"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("2-19-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
