''' <summary>
''' Defines three Ohio objects for pbTaxObjId.OH whose constructors differ only in dates. Each sets
''' identity and dates, then runs the inherited initializers; this one is effective and implemented
''' 1-1-2013.
''' </summary>
Public NotInheritable Class alteviaOH1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.OH
        mTaxObjName = "Ohio"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-1-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Shares the 1-1-2013 effective date but is implemented two days later, on 1-3-2013.
''' </summary>
Public NotInheritable Class alteviaOH1302
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.OH
        mTaxObjName = "Ohio"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-3-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' The only Ohio object with a later effective date, 9-1-2013, equal to its implementation date, so
''' lookups on either date before September do not reach it.
''' </summary>
Public NotInheritable Class alteviaOH1303
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.OH
        mTaxObjName = "Ohio"
        mEffectiveDate = DateChange.ChangeDate("9-1-2013")
        mImplementationDate = DateChange.ChangeDate("9-1-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
