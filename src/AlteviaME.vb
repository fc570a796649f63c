''' <summary>
''' Defines two Maine objects sharing the 1-1-2013 effective date and differing in implementation
''' date. pbTaxObjId.[ME] is bracketed because Me is a Visual Basic keyword.
''' </summary>
Public NotInheritable Class alteviaME1301
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.[ME]
        mTaxObjName = "Maine"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-1-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class

''' <summary>
''' Implemented 9-13-2013, while alteviaME1301 is implemented on the shared effective date.
''' </summary>
Public NotInheritable Class alteviaME1302
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.[ME]
        mTaxObjName = "Maine"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("9-13-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
