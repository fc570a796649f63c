''' <summary>
''' Defines two Missouri objects for pbTaxObjId.MO whose constructors differ only in dates. Each
''' sets identity and dates, then runs the inherited initializers; this one dates from 1-1-2012.
''' </summary>
Public NotInheritable Class alteviaMO1201
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.MO
        mTaxObjName = "Missouri"
        mEffectiveDate = DateChange.ChangeDate("1-1-2012")
        mImplementationDate = DateChange.ChangeDate("1-1-2012")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Effective 1-1-2013 and implemented 1-23-2013, so a 1-15-2013 lookup has passed the first date
''' but not the second.
''' </summary>
Public NotInheritable Class alteviaMO1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.MO
        mTaxObjName = "Missouri"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-23-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
