''' <summary>
''' Builds the Indiana object, effective and implemented 1-1-2011. pbTaxObjId.[IN] is bracketed
''' because In is a Visual Basic keyword.
''' </summary>
Public NotInheritable Class alteviaIN1101
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.[IN]
        mTaxObjName = "Indiana"
        mEffectiveDate = DateChange.ChangeDate("1-1-2011")
        mImplementationDate = DateChange.ChangeDate("1-1-2011")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
