''' <summary>
''' Builds the North Carolina object for pbTaxObjId.NC, effective and implemented 1-1-2008. Identity
''' and dates are set before the inherited tax initializers run.
''' </summary>
Public NotInheritable Class alteviaNC0801
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.NC
        mTaxObjName = "North Carolina"
        mEffectiveDate = DateChange.ChangeDate("1-1-2008")
        mImplementationDate = DateChange.ChangeDate("1-1-2008")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
