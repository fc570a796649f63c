''' <summary>
''' Wisconsin tax object: the constructor records the demo flag, id, name and matching effective and
''' implementation dates, then fills both tax lists.
''' </summary>
Public NotInheritable Class alteviaWI1101
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.WI
        mTaxObjName = "Wisconsin"
        mEffectiveDate = DateChange.ChangeDate("1-1-2011")
        mImplementationDate = DateChange.ChangeDate("1-1-2011")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
