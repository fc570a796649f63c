''' <summary>
''' Defines three Vermont objects for pbTaxObjId.VT whose constructors differ only in dates. Each
''' sets identity and dates, then runs the inherited initializers; this one dates from 1-1-2012.
''' </summary>
Public NotInheritable Class alteviaVT1201
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.VT
        mTaxObjName = "Vermont"
        mEffectiveDate = DateChange.ChangeDate("1-1-2012")
        mImplementationDate = DateChange.ChangeDate("1-1-2012")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Effective 1-1-2013 and implemented 1-8-2013, the first of two objects sharing that effective
''' date.
''' </summary>
Public NotInheritable Class alteviaVT1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.VT
        mTaxObjName = "Vermont"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-8-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Shares alteviaVT1301's effective date but is implemented 1-13-2013, so an --impl lookup on
''' 1-10-2013 reaches VT1301's implementation date and not this one's.
''' </summary>
Public NotInheritable Class alteviaVT1302
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.VT
        mTaxObjName = "Vermont"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-13-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
