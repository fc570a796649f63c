' Picks and builds the tax calculation object for a jurisdiction in the catalog year held in
' mCatalogYear, and publishes that year's revision history. A shared constructor fills the shared
' revision and year lists once, newest revision first. Every instance constructor hands that list
' to the base class and takes its first entry's code as the current revision.
' SelectByEffectivityDate maps a tax object id, and for a few ids an effective date, to a new
' object built with the instance's demo flag. SelectByImplementationDate returns older objects for
' dates before each revision's implementation cutoff and otherwise defers to
' SelectByEffectivityDate.
Imports Altevia.TaxEngine.pbInterfaces2
Imports Altevia.TaxEngine.TaxObjects

''' <summary>
''' ClassInterfaceType.None stops COM interop from generating a class interface, so COM clients
''' reach this class only through the interfaces it implements.
''' </summary>
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)> _
Public NotInheritable Class Selector13
    Inherits alteviaSelector

    ''' <summary>
    ''' Shared across all instances and filled once by AddRevisionNotes in newest-first order, so
    ''' index 0 is the latest revision, which the constructors rely on. Unqualified, this name means
    ''' this shared field, not the base field assigned through MyBase.
    ''' </summary>
    Private Shared mCatalogRevisions As List(Of ICatalogRevision)
    ''' <summary>
    ''' Holds only the catalog year, added by AddRevisionNotes.
    ''' </summary>
    Private Shared mAvailableYears As List(Of Integer)
    ''' <summary>
    ''' Every cutoff date and every revision code in this class is built from this year, so changing
    ''' it moves all of them together.
    ''' </summary>
    Private Const mCatalogYear As Integer = 2013

    ''' <summary>
    ''' Runs once before the class is first used, so the revision lists exist before any instance
    ''' constructor reads index 0.
    ''' </summary>
    Shared Sub New()
        AddRevisionNotes()
    End Sub
    Public Sub New()
        Init("")

    End Sub

    ''' <summary>
    ''' LicPath goes to LicCheck inside Init.
    ''' </summary>
    Public Sub New(ByVal LicPath As String)
        Init(LicPath)
    End Sub
    ''' <summary>
    ''' Demo route: sets region and demo flag and calls PbInitialize instead of Init, so no LicCheck
    ''' is created here and mHelpFile is not set by this class.
    ''' </summary>
    Public Sub New(ByVal Demo As Boolean, ByVal region As Integer)
        mRegion = region
        ' mDemo is passed to every tax object the Select methods construct, so it must be set
        ' before they are called.
        mDemo = Demo
        PbInitialize()
        Me.mRevision = mCatalogRevisions(0).RevisionCode

        ' Assigns the same list instance to the base field, not a copy, since List is a reference
        ' type.
        MyBase.mCatalogRevisions = mCatalogRevisions
        Me.mTaxYear = mCatalogYear
    End Sub

    ''' <summary>
    ''' License and help file are set before Initialize runs; the revision and year fields are
    ''' assigned after it.
    ''' </summary>
    Private Sub Init(ByVal LicPath As String)
        mLic = New LicCheck(LicPath)
        mHelpFile = "TheHelpFile"
        Initialize()
        MyBase.mCatalogRevisions = mCatalogRevisions
        ' Index 0 is the entry ending in "-E.1" because AddRevisionNotes adds entries newest
        ' first.
        Me.mRevision = mCatalogRevisions(0).RevisionCode
        Me.mTaxYear = mCatalogYear

    End Sub
    ''' <summary>
    ''' Builds a fresh tax object for ObjId as of EffDate; each call returns a new instance
    ''' constructed with mDemo.
    ''' </summary>
    Public Overrides Function SelectByEffectivityDate(ObjId As pbInterfaces2.pbTaxObjId, EffDate As Date) As ITaxObject
        ' Federal and UniversalTaxCalculator skip the license check. Any other id must pass
        ' IsValid, or the call throws before any object is built, so an unknown id that fails
        ' IsValid reports Not Authorized rather than Invalid Tax Object Id.
        If Not ObjId = pbInterfaces2.pbTaxObjId.Federal AndAlso Not ObjId = pbInterfaces2.pbTaxObjId.UniversalTaxCalculator AndAlso Not Me.IsValid(ObjId) Then
            Throw New Exception("Not Authorized")
        End If
        ' Most ids map to one fixed object; only DE, OH and PA depend on EffDate.
        Select Case ObjId
            Case pbTaxObjId.Federal
                Return New alteviaFed1303(mDemo)
            Case pbTaxObjId.AL
                Return New alteviaAL1301(mDemo)
            Case pbTaxObjId.AK
                Return New alteviaAK1301(mDemo)
            Case pbTaxObjId.AZ
                Return New alteviaAZ1101(mDemo)
            Case pbTaxObjId.AR
                Return New alteviaAR0301(mDemo)
            Case pbTaxObjId.CA
                Return New alteviaCA1302(mDemo)
            Case pbTaxObjId.CO
                Return New alteviaCO1302(mDemo)
            Case pbTaxObjId.CT
                Return New alteviaCT1301(mDemo)
            Case pbTaxObjId.DE
                ' Strict less-than against a midnight boundary: an EffDate of June 30 at any time
                ' of day gives DE1201, while July 1 at midnight or later gives DE1301.
                If EffDate < New Date(mCatalogYear, 7, 1) Then
                    Return New alteviaDE1201(mDemo)
                Else
                    Return New alteviaDE1301(mDemo)
                End If
            Case pbTaxObjId.DC
                Return New alteviaDC1301(mDemo)
            Case pbTaxObjId.FL
                Return New alteviaFL0701(mDemo)
            Case pbTaxObjId.GA
                Return New alteviaGA1301(mDemo)
            Case pbTaxObjId.HI
                Return New alteviaHI1301(mDemo)
            Case pbTaxObjId.ID
                Return New alteviaID1301(mDemo)
            Case pbTaxObjId.IL
                Return New alteviaIL1301(mDemo)
            Case pbTaxObjId.IN
                Return New alteviaIN1101(mDemo)
            Case pbTaxObjId.IA
                Return New alteviaIA1301(mDemo)
            Case pbTaxObjId.KS
                Return New alteviaKS1301(mDemo)
            Case pbTaxObjId.KY
                Return New alteviaKY1302(mDemo)
            Case pbTaxObjId.LA
                Return New alteviaLA0901(mDemo)
            Case pbTaxObjId.ME
                Return New alteviaME1302(mDemo)
            Case pbTaxObjId.MD
                Return New alteviaMD1302(mDemo)
            Case pbTaxObjId.MA
                Return New alteviaMA1301(mDemo)
            Case pbTaxObjId.MI
                Return New alteviaMI1301(mDemo)
            Case pbTaxObjId.MN
                Return New alteviaMN1303(mDemo)
            Case pbTaxObjId.MS
                Return New alteviaMS0301(mDemo)
            Case pbTaxObjId.MO
                Return New alteviaMO1301(mDemo)
            Case pbTaxObjId.MT
                Return New alteviaMT0501(mDemo)
            Case pbTaxObjId.NE
                Return New alteviaNE1301(mDemo)
            Case pbTaxObjId.NV
                Return New alteviaNV0701(mDemo)
            Case pbTaxObjId.NH
                Return New alteviaNH0701(mDemo)
            Case pbTaxObjId.NJ
                Return New alteviaNJ1301(mDemo)
            Case pbTaxObjId.NM
                Return New alteviaNM1301(mDemo)
            Case pbTaxObjId.NY
                Return New alteviaNY1301(mDemo)
            Case pbTaxObjId.NC
                Return New alteviaNC0801(mDemo)
            Case pbTaxObjId.ND
                Return New alteviaND1302(mDemo)
            Case pbTaxObjId.OH
                ' Same rule with a September 1 cutoff, which equals the EffectiveDate of the "-E"
                ' revision entry.
                If EffDate < New Date(mCatalogYear, 9, 1) Then
                    Return New alteviaOH1302(mDemo)
                Else
                    Return New alteviaOH1303(mDemo)
                End If
            Case pbTaxObjId.OK
                Return New alteviaOK1302(mDemo)
            Case pbTaxObjId.OR
                Return New alteviaOR1301(mDemo)
            Case pbTaxObjId.PA
                ' PA switches at July 1, the EffectiveDate of the "-D.1" entry.
                If EffDate < New Date(mCatalogYear, 7, 1) Then
                    Return New alteviaPA1301(mDemo)
                Else
                    Return New alteviaPA1302(mDemo)
                End If
            Case pbTaxObjId.PR
                Return New alteviaPR1301(mDemo)
            Case pbTaxObjId.RI
                Return New alteviaRI1301(mDemo)
            Case pbTaxObjId.SD
                Return New alteviaSD0701(mDemo)
            Case pbTaxObjId.SC
                Return New alteviaSC0301(mDemo)
            Case pbTaxObjId.TN
                Return New alteviaTN0701(mDemo)
            Case pbTaxObjId.TX
                Return New alteviaTX0701(mDemo)
            Case pbTaxObjId.UT
                Return New alteviaUT0802(mDemo)
            Case pbTaxObjId.VT
                Return New alteviaVT1302(mDemo)
            Case pbTaxObjId.VA
                Return New alteviaVA0801(mDemo)
            Case pbTaxObjId.WA
                Return New alteviaWA0701(mDemo)
            Case pbTaxObjId.WV
                Return New alteviaWV0401(mDemo)
            Case pbTaxObjId.WI
                Return New alteviaWI1101(mDemo)
            Case pbTaxObjId.WY
                Return New alteviaWY0701(mDemo)
            ' Maps to the no-tax object; this id also skipped the license check above.
            Case pbTaxObjId.UniversalTaxCalculator
                Return New alteviaNoTaxObj(mDemo)
            ' Reached only by an id that passed IsValid but has no case here.
            Case Else
                Throw New Exception("Invalid Tax Object Id")
        End Select

    End Function

    ''' <summary>
    ''' Returns the object that was current at ImpDate, before later revisions were implemented.
    ''' Each cutoff equals the ImplementationDate of an entry in AddRevisionNotes. A date at or past
    ''' an id's last cutoff falls out of the Select Case and is resolved by SelectByEffectivityDate,
    ''' with ImpDate used as the effective date.
    ''' </summary>
    Public Overrides Function SelectByImplementationDate(ByVal ObjId As pbInterfaces2.pbTaxObjId, ByVal ImpDate As Date) As ITaxObject
        Select Case ObjId
            Case pbTaxObjId.MI
                ' Example: ImpDate January 1 gives MI1201; January 2 falls through to the
                ' effectivity selection and gets MI1301. The cutoff is the "-A.1" implementation
                ' date.
                If ImpDate < New Date(mCatalogYear, 1, 2) Then
                    Return New alteviaMI1201(mDemo)
                End If
            Case pbTaxObjId.CO
                ' Example: ImpDate January 2 gives CO1101, June 1 gives CO1301, and September 15
                ' or later falls through and gets CO1302.
                If ImpDate < New Date(mCatalogYear, 1, 3) Then
                    Return New alteviaCO1101(mDemo)
                End If
                If ImpDate < New Date(mCatalogYear, 9, 15) Then
                    Return New alteviaCO1301(mDemo)
                End If
            Case pbTaxObjId.OH
                ' All three branches return, so OH never reaches the fallback. The later cutoff
                ' matches the effectivity split at September 1.
                If ImpDate < New Date(mCatalogYear, 1, 3) Then
                    Return New alteviaOH1301(mDemo)
                ElseIf ImpDate < New Date(mCatalogYear, 9, 1) Then
                    Return New alteviaOH1302(mDemo)
                Else
                    Return New alteviaOH1303(mDemo)
                End If

            Case pbTaxObjId.Federal
                ' Three-way split on the "-B" implementation date and a September 15 cutoff; every
                ' branch returns.
                If ImpDate < New Date(mCatalogYear, 1, 5) Then
                    Return New alteviaFed1301(mDemo)
                ElseIf ImpDate < New Date(mCatalogYear, 9, 15) Then
                    Return New alteviaFed1302(mDemo)
                Else
                    Return New alteviaFed1303(mDemo)
                End If
            Case pbTaxObjId.OK
                If ImpDate < New Date(mCatalogYear, 1, 7) Then
                    Return New alteviaOK1301(mDemo)
                End If
            Case pbTaxObjId.VT
                ' Two cutoffs from the "-B.2" and "-B.3" entries; from January 13 on, VT falls
                ' through to VT1302.
                If ImpDate < New Date(mCatalogYear, 1, 8) Then
                    Return New alteviaVT1201(mDemo)
                ElseIf ImpDate < New Date(mCatalogYear, 1, 13) Then
                    Return New alteviaVT1301(mDemo)
                End If
            Case pbTaxObjId.NM
                If ImpDate < New Date(mCatalogYear, 1, 14) Then
                    Return New alteviaNM1201(mDemo)
                End If
            Case pbTaxObjId.MO
                If ImpDate < New Date(mCatalogYear, 1, 23) Then
                    Return New alteviaMO1201(mDemo)
                End If
            Case pbTaxObjId.ID
                If ImpDate < New Date(mCatalogYear, 3, 28) Then
                    Return New alteviaID1202(mDemo)
                End If

            Case pbTaxObjId.AL
                If ImpDate < New Date(mCatalogYear, 2, 19) Then
                    Return New alteviaAL0801(mDemo)
                End If
            Case pbTaxObjId.MN
                ' MN1301 before the "-C.3" date and MN1302 until September 15, then MN1303 through
                ' the fallback.
                If ImpDate < New Date(mCatalogYear, 6, 20) Then
                    Return New alteviaMN1301(mDemo)
                ElseIf ImpDate < New Date(mCatalogYear, 9, 15) Then
                    Return New alteviaMN1302(mDemo)
                End If
            Case pbTaxObjId.ND
                If ImpDate < New Date(mCatalogYear, 7, 1) Then
                    Return New alteviaND1301(mDemo)
                End If
            Case pbTaxObjId.PA
                If ImpDate < New Date(mCatalogYear, 7, 11) Then
                    Return New alteviaPA1301(mDemo)
                End If
            Case pbTaxObjId.KY
                If ImpDate < New Date(mCatalogYear, 7, 11) Then
                    Return New alteviaKY1301(mDemo)
                End If

            ' CA, like DE below, returns in both branches at the "-E.1" implementation date, so
            ' the fallback is never used for these two ids.
            Case pbTaxObjId.CA
                If ImpDate < New Date(mCatalogYear, 9, 13) Then
                    Return New alteviaCA1301(mDemo)
                Else
                    Return New alteviaCA1302(mDemo)
                End If
            ' Here DE switches at September 13, not at the July 1 effective-date cutoff. An
            ' ImpDate in August therefore gives DE1201, while the same date passed as EffDate
            ' gives DE1301.
            Case pbTaxObjId.DE
                If ImpDate < New Date(mCatalogYear, 9, 13) Then
                    Return New alteviaDE1201(mDemo)
                Else
                    Return New alteviaDE1301(mDemo)
                End If
            Case pbTaxObjId.DC
                If ImpDate < New Date(mCatalogYear, 9, 13) Then
                    Return New alteviaDC1201(mDemo)
                End If
            Case pbTaxObjId.IA
                If ImpDate < New Date(mCatalogYear, 9, 13) Then
                    Return New alteviaIA0601(mDemo)
                End If
            Case pbTaxObjId.ME
                If ImpDate < New Date(mCatalogYear, 9, 13) Then
                    Return New alteviaME1301(mDemo)
                End If
            Case pbTaxObjId.MD
                If ImpDate < New Date(mCatalogYear, 9, 13) Then
                    Return New alteviaMD1301(mDemo)
                End If
        End Select
        ' Reached for any id without a case above, and for any listed id whose date is at or past
        ' its cutoffs.
        Return SelectByEffectivityDate(ObjId, ImpDate)
    End Function

    ''' <summary>
    ''' Returns the shared list instance itself, the same object each constructor assigns to the
    ''' base class.
    ''' </summary>
    Public Overloads Shared ReadOnly Property CatalogRevisions() As List(Of ICatalogRevision)
        Get
            Return mCatalogRevisions
        End Get
    End Property
    ''' <summary>
    ''' Returns the shared list, which holds just the catalog year.
    ''' </summary>
    Public Overloads Shared ReadOnly Property AvailableYears() As List(Of Integer)
        Get
            Return mAvailableYears
        End Get
    End Property

    ''' <summary>
    ''' Creates the lists only if they are absent and then appends without clearing, so each call
    ''' adds the year and the full set of entries again; the shared constructor calls it once.
    ''' </summary>
    Private Overloads Shared Sub AddRevisionNotes()
        If mAvailableYears Is Nothing Then mAvailableYears = New List(Of Integer)
        If mCatalogRevisions Is Nothing Then mCatalogRevisions = New List(Of ICatalogRevision)

        mAvailableYears.Add(mCatalogYear)
        ' Entries are added newest first. Index 0 must stay the latest because the constructors
        ' read its RevisionCode as the current revision, so new entries belong at the top.
        Dim aCatalogRevision As New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "Federal Government now recognizes same-sex marriages." & vbCrLf
            .Note &= "Expands the kinds of pre-tax medical plans." & vbCrLf
            .Note &= "Updates the states that recogize any of the 3 non-traditional partnerships." & vbCrLf
            .Note &= "See Help|Contents|About...|Pre-Tax Plans."
            ' This ImplementationDate is the September 13 cutoff used for CA, DE, DC, IA, ME and
            ' MD in SelectByImplementationDate.
            .ImplementationDate = New Date(mCatalogYear, 9, 13)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 9, 13)
            ' The code joins the year and a suffix by string concatenation, giving the catalog
            ' year followed by "-E.1".
            .RevisionCode = mCatalogYear & "-E.1"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "New OH withholding tables."
            .ImplementationDate = New Date(mCatalogYear, 9, 1)
            .EffectiveDate = New Date(mCatalogYear, 9, 1)
            ' ReleaseDate here comes before ImplementationDate. The three dates are independent
            ' fields, and nothing here enforces an order among them.
            .ReleaseDate = New Date(mCatalogYear, 8, 20)
            .RevisionCode = mCatalogYear & "-E"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "Changes Philidelphia PA City rates and Covington KY city rate."
            .ImplementationDate = New Date(mCatalogYear, 7, 11)
            .EffectiveDate = New Date(mCatalogYear, 7, 1)
            .ReleaseDate = New Date(mCatalogYear, 7, 11)
            .RevisionCode = mCatalogYear & "-D.1"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "New tax tables for ND."
            .ImplementationDate = New Date(mCatalogYear, 7, 1)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 7, 1)
            .RevisionCode = mCatalogYear & "-D"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "New tax tables for MN."
            .ImplementationDate = New Date(mCatalogYear, 6, 20)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 6, 20)
            .RevisionCode = mCatalogYear & "-C.3"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "New tax tables for ID; Changes CT Single calculation."
            .ImplementationDate = New Date(mCatalogYear, 3, 28)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 3, 28)
            .RevisionCode = mCatalogYear & "-C.2"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "Adds (corrects) Alabama City/County License Fee Calculation"
            .ImplementationDate = New Date(mCatalogYear, 2, 19)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 2, 19)
            .RevisionCode = mCatalogYear & "-C.1"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "Changes the Federal 'bonus' rate from 35% to 39.6% and updates the link to Pub-15."
            .ImplementationDate = New Date(mCatalogYear, 2, 13)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 2, 13)
            .RevisionCode = mCatalogYear & "-C"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "Changes to Georgia to reflect new G-4."
            .ImplementationDate = New Date(mCatalogYear, 1, 30)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 1, 30)
            .RevisionCode = mCatalogYear & "-B.6"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "Missouri new standard deductions."
            .ImplementationDate = New Date(mCatalogYear, 1, 23)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 1, 23)
            .RevisionCode = mCatalogYear & "-B.5"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "New Tax Tabels for New Mexico"
            .ImplementationDate = New Date(mCatalogYear, 1, 14)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 1, 14)
            .RevisionCode = mCatalogYear & "-B.4"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "Vermont 2nd set of tax tables for the year (married)."
            .ImplementationDate = New Date(mCatalogYear, 1, 13)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 1, 13)
            .RevisionCode = mCatalogYear & "-B.3"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "New Tax Tabels for Vermont"
            .ImplementationDate = New Date(mCatalogYear, 1, 8)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 1, 8)
            .RevisionCode = mCatalogYear & "-B.2"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "Oklahoma 2nd set of tax tables for the year (married)."
            .ImplementationDate = New Date(mCatalogYear, 1, 7)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 1, 7)
            .RevisionCode = mCatalogYear & "-B.1"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "New Federal W/H Tables"
            .ImplementationDate = New Date(mCatalogYear, 1, 5)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 1, 5)
            .RevisionCode = mCatalogYear & "-B"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "Changes for Colorado and city of Columbus, OH."
            .ImplementationDate = New Date(mCatalogYear, 1, 3)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 1, 3)
            .RevisionCode = mCatalogYear & "-A.2"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "Change Detroit tax rate"
            .ImplementationDate = New Date(mCatalogYear, 1, 2)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            .ReleaseDate = New Date(mCatalogYear, 1, 2)
            .RevisionCode = mCatalogYear & "-A.1"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

        aCatalogRevision = New AlteviaCatalogRevision
        With aCatalogRevision
            .Note = "New Release for 2013 including Medicare Surtax "
            .ImplementationDate = New Date(mCatalogYear, 1, 1)
            .EffectiveDate = New Date(mCatalogYear, 1, 1)
            ' This is the only entry whose ReleaseDate uses a literal year instead of
            ' mCatalogYear, placing the base release in the year before the catalog year.
            .ReleaseDate = New Date(2012, 12, 24)
            .RevisionCode = mCatalogYear & "-A"
        End With
        mCatalogRevisions.Add(aCatalogRevision)

    End Sub


End Class
