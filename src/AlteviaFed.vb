''' <summary>
''' Defines three Federal objects for pbTaxObjId.Federal, all effective 1-1-2013 and differing only
''' in implementation date. Each runs the inherited initializers last; this one is implemented on
''' its effective date.
''' </summary>
Public NotInheritable Class alteviaFed1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.Federal
        mTaxObjName = "Federal"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-1-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Implemented 1-5-2013, four days after the shared effective date.
''' </summary>
Public NotInheritable Class alteviaFed1302
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.Federal
        mTaxObjName = "Federal"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-5-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Implemented 9-15-2013, so an --impl date such as 6-1-2013 reaches alteviaFed1302's
''' implementation date but not this one's, while effectivity lookups see the same date for all
''' three.
''' </summary>
Public NotInheritable Class alteviaFed1303
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.Federal
        mTaxObjName = "Federal"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("9-15-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
