''' <summary>
''' Builds the Mississippi object for pbTaxObjId.MS, effective and implemented 1-1-2003. Identity
''' and dates are set before the inherited tax initializers run.
''' </summary>
Public NotInheritable Class alteviaMS0301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.MS
        mTaxObjName = "Mississippi"
        mEffectiveDate = DateChange.ChangeDate("1-1-2003")
        mImplementationDate = DateChange.ChangeDate("1-1-2003")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
