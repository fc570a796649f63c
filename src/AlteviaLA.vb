''' <summary>
''' Builds the Louisiana object for pbTaxObjId.LA, effective and implemented 1-1-2009. Identity and
''' dates are set before the inherited tax initializers run.
''' </summary>
Public NotInheritable Class alteviaLA0901
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.LA
        mTaxObjName = "Louisiana"
        mEffectiveDate = DateChange.ChangeDate("1-1-2009")
        mImplementationDate = DateChange.ChangeDate("1-1-2009")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
