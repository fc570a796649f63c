''' <summary>
''' Builds the Montana object for pbTaxObjId.MT, effective and implemented 1-1-2005. Identity and
''' dates are set before the inherited tax initializers run.
''' </summary>
Public NotInheritable Class alteviaMT0501
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.MT
        mTaxObjName = "Montana"
        mEffectiveDate = DateChange.ChangeDate("1-1-2005")
        mImplementationDate = DateChange.ChangeDate("1-1-2005")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
