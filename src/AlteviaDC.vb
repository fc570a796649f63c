''' <summary>
''' Defines two District of Columbia objects for pbTaxObjId.DC whose constructors differ only in
''' dates. Each runs the inherited initializers last; this one dates from 1-1-2012.
''' </summary>
Public NotInheritable Class alteviaDC1201
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.DC
        mTaxObjName = "District of Columbia"
        mEffectiveDate = DateChange.ChangeDate("1-1-2012")
        mImplementationDate = DateChange.ChangeDate("1-1-2012")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Effective 1-1-2013 but implemented 9-13-2013, more than eight months later, so --impl lookups
''' before September do not reach it.
''' </summary>
Public NotInheritable Class alteviaDC1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.DC
        mTaxObjName = "District of Columbia"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("9-13-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
