''' <summary>
''' Builds the Texas object for pbTaxObjId.TX, effective and implemented 1-1-2007. Identity and
''' dates are set before the inherited tax initializers run.
''' </summary>
Public NotInheritable Class alteviaTX0701
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.TX
        mTaxObjName = "Texas"
        mEffectiveDate = DateChange.ChangeDate("1-1-2007")
        mImplementationDate = DateChange.ChangeDate("1-1-2007")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
