''' <summary>
''' Defines two California objects for pbTaxObjId.CA that share the 1-1-2013 effective date and
''' differ only in implementation date. This one is implemented that same day.
''' </summary>
Public NotInheritable Class alteviaCA1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.CA
        mTaxObjName = "California"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-1-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Has the same effective date as alteviaCA1301 but is implemented 9-13-2013, so only
''' implementation dates, which Main queries under --impl, separate the two.
''' </summary>
Public NotInheritable Class alteviaCA1302
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.CA
        mTaxObjName = "California"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("9-13-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
