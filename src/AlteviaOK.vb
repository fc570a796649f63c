''' <summary>
''' Defines two Oklahoma objects for pbTaxObjId.OK that share the 1-1-2013 effective date and differ
''' only in implementation date. This one is implemented that same day.
''' </summary>
Public NotInheritable Class alteviaOK1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.OK
        mTaxObjName = "Oklahoma"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-1-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Implemented 1-7-2013, six days after the shared effective date.
''' </summary>
Public NotInheritable Class alteviaOK1302
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.OK
        mTaxObjName = "Oklahoma"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-7-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
