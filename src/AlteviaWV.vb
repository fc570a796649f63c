''' <summary>
''' West Virginia tax object: the constructor stores the demo flag, id, name and one date as both
''' effective and implementation date, then builds the tax lists.
''' </summary>
Public NotInheritable Class alteviaWV0401
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.WV
        mTaxObjName = "West Virginia"
        mEffectiveDate = DateChange.ChangeDate("1-1-2004")
        mImplementationDate = DateChange.ChangeDate("1-1-2004")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
