''' <summary>
''' Builds the object for pbTaxObjId.UniversalTaxCalculator, named Universal Tax Calculator rather
''' than after a state. It is effective and implemented 1-1-2013 and set up the same way as the
''' state objects.
''' </summary>
Public NotInheritable Class alteviaNoTaxObj
    Inherits alteviaTaxObject

    Friend Sub New(ByVal IsDemo As Boolean)
        mIsDemo = IsDemo
        mTaxObjId = pbTaxObjId.UniversalTaxCalculator
        mTaxObjName = "Universal Tax Calculator"
        mEffectiveDate = DateChange.ChangeDate("1-1-2013")
        mImplementationDate = DateChange.ChangeDate("1-1-2013")
        InitEmpTaxes()
        InitEmperTaxes()
    End Sub
End Class
