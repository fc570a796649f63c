''' <summary>
''' Defines two Idaho objects for pbTaxObjId.ID whose constructors differ only in dates. Each sets
''' identity and dates, then runs the inherited initializers; this one dates from 1-1-2012.
''' </summary>
Public NotInheritable Class alteviaID1202
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.ID
        mTaxObjName = "Idaho"
        mEffectiveDate = DateChange.ChangeDate("1-1-2012")
        mImplementationDate = DateChange.ChangeDate("1-1-2012")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Effective 1-1-2013 and implemented 3-28-2013, so a 2-1-2013 lookup has passed the first date but
''' not the second.
''' </summary>
Public NotInheritable Class alteviaID1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.ID
        mTaxObjName = "Idaho"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("3-28-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
