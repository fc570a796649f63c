''' <summary>
''' Defines two Iowa objects for pbTaxObjId.IA whose constructors differ only in dates. Each sets
''' identity and dates, then runs the inherited initializers; this one dates from 1-1-2006.
''' </summary>
Public NotInheritable Class alteviaIA0601
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.IA
        mTaxObjName = "Iowa"
        mEffectiveDate = DateChange.ChangeDate("1-1-2006")
        mImplementationDate = DateChange.ChangeDate("1-1-2006")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Effective 1-1-2013 but implemented 9-13-2013, so the two dates give different answers to Main
''' with and without --impl for dates in between.
''' </summary>
Public NotInheritable Class alteviaIA1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.IA
        mTaxObjName = "Iowa"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("9-13-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
