''' <summary>
''' Builds the Oregon object, effective and implemented 1-1-2013. pbTaxObjId.[OR] is bracketed
''' because Or is a Visual Basic keyword.
''' </summary>
Public NotInheritable Class alteviaOR1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.[OR]
        mTaxObjName = "Oregon"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-1-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
