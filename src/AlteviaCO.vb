''' <summary>
''' Defines three Colorado objects for pbTaxObjId.CO whose constructors differ only in dates. Each
''' sets identity and dates, then runs the inherited initializers; this one dates from 1-1-2011.
''' </summary>
Public NotInheritable Class alteviaCO1101
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.CO
        mTaxObjName = "Colorado"
        mEffectiveDate = DateChange.ChangeDate("1-1-2011")
        mImplementationDate = DateChange.ChangeDate("1-1-2011")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Effective 1-1-2013 and implemented two days later, on 1-3-2013. It is the first of two objects
''' sharing that effective date.
''' </summary>
Public NotInheritable Class alteviaCO1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.CO
        mTaxObjName = "Colorado"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-3-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Shares alteviaCO1301's effective date but is implemented 9-15-2013, so an --impl lookup on
''' 9-1-2013 reaches CO1301's implementation date and not this one's.
''' </summary>
Public NotInheritable Class alteviaCO1302
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.CO
        mTaxObjName = "Colorado"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("9-15-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
