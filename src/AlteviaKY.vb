''' <summary>
''' Defines two Kentucky objects for pbTaxObjId.KY that share the 1-1-2013 effective date and differ
''' only in implementation date. This one is implemented that same day.
''' </summary>
Public NotInheritable Class alteviaKY1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.KY
        mTaxObjName = "Kentucky"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-1-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Implemented 7-11-2013, so only --impl lookups on or after that date can tell it apart from
''' alteviaKY1301.
''' </summary>
Public NotInheritable Class alteviaKY1302
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.KY
        mTaxObjName = "Kentucky"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("7-11-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
