''' <summary>
''' Builds the Utah object for pbTaxObjId.UT, effective and implemented 1-1-2008. Identity and dates
''' are set before the inherited tax initializers run.
''' </summary>
Public NotInheritable Class alteviaUT0802
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.UT
        mTaxObjName = "Utah"
        mEffectiveDate = DateChange.ChangeDate("1-1-2008")
        mImplementationDate = DateChange.ChangeDate("1-1-2008")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
