''' <summary>
''' Goes through Selector13 as the engine does: it opens the catalog, selects tax objects and
''' reads the revisions and the withholding definitions back.
''' </summary>
Public Class SelectorTests

    ''' <summary>
    ''' Every test date falls in 2013, the only year the catalog lists, so callers pass just month
    ''' and day.
    ''' </summary>
    Private Shared Function D(ByVal Month As Integer, ByVal Day As Integer) As Date
        Return New Date(2013, Month, Day)
    End Function

    ''' <summary>
    ''' Runs the selection and returns the message of what it throws; xUnit's Assert.Throws wants
    ''' exactly System.Exception, so a derived exception type fails the test instead.
    ''' </summary>
    Private Shared Function Refusal(ByVal Selection As Func(Of Object)) As String
        Return Assert.Throws(Of Exception)(Selection).Message
    End Function

    <Fact>
    Public Sub LicensedCatalogOpensOnlyFederalAndTheUniversalCalculator()
        ' The stub licence grants no jurisdiction for any path, so the Federal and universal
        ' selections that succeed here do not come from a licence grant.
        Dim aSelector As New Selector13("x.lic")
        Assert.Equal("2013-E.1", aSelector.Revision)
        Assert.Equal(2013, aSelector.TaxYear)
        Assert.IsType(Of alteviaFed1303)(aSelector.SelectByEffectivityDate(pbTaxObjId.Federal, D(5, 5)))
        Assert.IsType(Of alteviaNoTaxObj)(aSelector.SelectByEffectivityDate(pbTaxObjId.UniversalTaxCalculator, D(5, 5)))
        Assert.Equal("Not Authorized", Refusal(Function() aSelector.SelectByEffectivityDate(pbTaxObjId.MN, D(5, 5))))
    End Sub

    <Fact>
    Public Sub RegionalCatalogOpensOnlyItsRegion()
        ' Demo off, with Minnesota as the one region handed in, which the base PbInitialize would
        ' add as the only authorized id.
        Dim aSelector As New Selector13(False, pbTaxObjId.MN)
        Assert.Equal("2013-E.1", aSelector.Revision)
        Assert.Equal(2013, aSelector.TaxYear)
        Assert.IsType(Of alteviaMN1303)(aSelector.SelectByEffectivityDate(pbTaxObjId.MN, D(5, 5)))
        Assert.Equal("Not Authorized", Refusal(Function() aSelector.SelectByEffectivityDate(pbTaxObjId.NV, D(5, 5))))
        ' CType does no range check, so 999 passes as an id matching no member; though it is also
        ' the region, the expected refusal is the invalid-id message, not the authorization one.
        Dim NoCase As pbTaxObjId = CType(999, pbTaxObjId)
        Assert.Equal("Invalid Tax Object Id", Refusal(Function() New Selector13(False, NoCase).SelectByEffectivityDate(NoCase, D(5, 5))))
    End Sub

    <Theory>
    <InlineData(pbTaxObjId.DE, 6, 30, "alteviaDE1201")>
    <InlineData(pbTaxObjId.DE, 7, 1, "alteviaDE1301")>
    <InlineData(pbTaxObjId.OH, 8, 31, "alteviaOH1302")>
    <InlineData(pbTaxObjId.OH, 9, 1, "alteviaOH1303")>
    <InlineData(pbTaxObjId.PA, 6, 30, "alteviaPA1301")>
    <InlineData(pbTaxObjId.PA, 7, 1, "alteviaPA1302")>
    Public Sub EffectiveDateSplitsAtItsCutOver(ByVal ObjId As pbTaxObjId, ByVal Month As Integer, ByVal Day As Integer, ByVal Expected As String)
        ' Each pair is the day before and the day of a cut-over, e.g. Delaware on June 30 gives
        ' DE1201 and on July 1 gives DE1301, so an object applies from its effective date
        ' inclusive; types are matched by name.
        Assert.Equal(Expected, New Selector13(False, ObjId).SelectByEffectivityDate(ObjId, D(Month, Day)).GetType().Name)
    End Sub

    <Theory>
    <InlineData(pbTaxObjId.MN, 6, 19, "alteviaMN1301")>
    <InlineData(pbTaxObjId.MN, 6, 20, "alteviaMN1302")>
    <InlineData(pbTaxObjId.MN, 9, 15, "alteviaMN1303")>
    <InlineData(pbTaxObjId.Federal, 1, 4, "alteviaFed1301")>
    <InlineData(pbTaxObjId.Federal, 1, 5, "alteviaFed1302")>
    <InlineData(pbTaxObjId.Federal, 9, 15, "alteviaFed1303")>
    <InlineData(pbTaxObjId.PA, 7, 15, "alteviaPA1302")>
    <InlineData(pbTaxObjId.AL, 2, 19, "alteviaAL1301")>
    <InlineData(pbTaxObjId.MO, 1, 23, "alteviaMO1301")>
    Public Sub ImplementationDateGivesTheReleaseInUse(ByVal ObjId As pbTaxObjId, ByVal Month As Integer, ByVal Day As Integer, ByVal Expected As String)
        ' Here the date is weighed against implementation dates, which have their own cut-overs:
        ' Minnesota moves from MN1301 to MN1302 between June 19 and 20, Federal from Fed1301 to
        ' Fed1302 between January 4 and 5.
        Assert.Equal(Expected, New Selector13(False, ObjId).SelectByImplementationDate(ObjId, D(Month, Day)).GetType().Name)
    End Sub

    <Fact>
    Public Sub ImplementationBranchReturnsBeforeTheAuthorizationCheck()
        Dim aSelector As New Selector13("x.lic")
        ' June 1 gives MN1301 although this licence refuses Minnesota by effective date, while
        ' September 20 is refused, so the early-date branch has to stay ahead of the authorization
        ' check.
        Assert.IsType(Of alteviaMN1301)(aSelector.SelectByImplementationDate(pbTaxObjId.MN, D(6, 1)))
        Assert.Equal("Not Authorized", Refusal(Function() aSelector.SelectByImplementationDate(pbTaxObjId.MN, D(9, 20))))
    End Sub

    <Fact>
    Public Sub EveryJurisdictionGetsItsOwnObjectInForceOnEachRevisionDate()
        ' Goes through every member of pbTaxObjId, so a member with no catalog object for some
        ' revision date fails here.
        For Each ObjId As pbTaxObjId In [Enum].GetValues(Of pbTaxObjId)()
            Dim aSelector As New Selector13(False, ObjId)
            For Each aRevision In Selector13.CatalogRevisions
                Dim Asked As Date = aRevision.ImplementationDate
                Dim InUse = aSelector.SelectByImplementationDate(ObjId, Asked)
                Dim InForce = aSelector.SelectByEffectivityDate(ObjId, Asked)
                ' The object returned must carry the requested id, and neither may start after the
                ' asked day.
                Assert.Equal(ObjId, InUse.TaxObjId)
                Assert.Equal(ObjId, InForce.TaxObjId)
                Assert.True(InUse.ImplementationDate <= Asked, $"{InUse.GetType().Name} in use on {Asked:d}")
                Assert.True(InForce.EffectiveDate <= Asked, $"{InForce.GetType().Name} in force on {Asked:d}")
            Next
        Next
    End Sub

    <Fact>
    Public Sub RevisionsAreNewestFirstAndTheYearIsListedOnce()
        Dim aSelector As New Selector13(False, pbTaxObjId.MN)
        ' A second selector is built before the shared lists are read, so the count and the single
        ' year below must hold after two constructions.
        Dim aSecond As New Selector13("")
        Dim Revisions = Selector13.CatalogRevisions
        Assert.Equal(18, Revisions.Count)
        Assert.Equal(aSelector.Revision, Revisions(0).RevisionCode)
        For i As Integer = 1 To Revisions.Count - 1
            ' Strictly greater, so no two revisions may share an implementation date.
            Assert.True(Revisions(i - 1).ImplementationDate > Revisions(i).ImplementationDate, Revisions(i).RevisionCode)
        Next
        Assert.Equal(New Date(2012, 12, 24), Revisions(Revisions.Count - 1).ReleaseDate)
        Assert.Equal({2013}, Selector13.AvailableYears)
    End Sub

    <Fact>
    Public Sub MinnesotaWithholdingAsAHostReadsIt()
        Dim aSelector As New Selector13(False, pbTaxObjId.MN)
        Dim MN1303 As ITaxObject = aSelector.SelectByEffectivityDate(pbTaxObjId.MN, D(9, 20))
        Assert.Empty(MN1303.EmperTaxes)
        ' Assert.Single requires exactly one employee tax and returns it; likewise for its one
        ' definition.
        Dim WH As alteviaTaxDescription = Assert.Single(MN1303.EmpTaxes)
        Dim Def As alteviaTaxDefinition = Assert.Single(WH.TaxDefinitions)
        Assert.Equal({"S", "M"}, Def.TaxTables.Select(Function(aTable) aTable.Name))
        For Each aTable In Def.TaxTables
            ' Each base is the tax built up through the brackets below it, to the cent.
            Dim Brackets = aTable.Brackets.OrderBy(Function(aBracket) aBracket.Floor).ToList()
            Assert.Equal(5, Brackets.Count)
            For i As Integer = 1 To Brackets.Count - 1
                Dim Below = Brackets(i - 1)
                ' Worked in Decimal, then rounded to cents: e.g. a bracket at floor 0, base 0,
                ' rate 0.05 followed by one at floor 1000 needs a base of 50.00.
                Dim BuiltUp As Decimal = CDec(Below.Base) + (CDec(Brackets(i).Floor) - CDec(Below.Floor)) * CDec(Below.Rate)
                Assert.Equal(Math.Round(BuiltUp, 2, MidpointRounding.AwayFromZero), CDec(Brackets(i).Base))
            Next
        Next

        Assert.Equal({"Status", "Exemptions", "Flat %", "Added W/H"}, WH.UIPrompts.Select(Function(aPrompt) aPrompt.Desc))
        ' Prompts are reached by index here and below, so their order is part of what the test
        ' checks.
        Dim Status = WH.UIPrompts(0)
        Assert.Equal({"S", "M", "L", "X"}, Status.PickList.Select(Function(aChoice) aChoice.Key))
        ' Compared as Object, so the default must be the String M, while the exemption amount and
        ' the flat rate of 6.25% are Doubles.
        Assert.Equal(Of Object)("M", Status.DeftValue)
        Assert.Equal(Of Object)(3900.0, WH.UIPrompts(1).AssocValue)
        ' Same instance, not an equal copy: the exemptions prompt depends on the Status prompt
        ' itself.
        Assert.Same(Status, WH.UIPrompts(1).DependentsOnPrompt)
        Assert.Equal(Of Object)(0.0625, WH.UIPrompts(2).DeftValue)

        Assert.True(Def.PreTaxRec.RecognizePlan(pbPreTaxType._401k) AndAlso Def.PreTaxRec.RecognizePlan(pbPreTaxType._125Plan))
        ' By implementation date July 1 gives MN1302, whose recognizer has neither plan set, so
        ' pre-tax treatment changes between the two releases.
        Dim MN1302 As ITaxObject = aSelector.SelectByImplementationDate(pbTaxObjId.MN, D(7, 1))
        Dim Rec As alteviaPreTaxRecognizer = MN1302.EmpTaxes(0).TaxDefinitions(0).PreTaxRec
        Assert.False(Rec.RecognizePlan(pbPreTaxType._401k) OrElse Rec.RecognizePlan(pbPreTaxType._125Plan))
    End Sub

    <Fact>
    Public Sub NevadaHasNoEmployeeOrEmployerTaxes()
        ' Hosts get empty lists here, not null, since Assert.Empty rejects null.
        Dim NV As ITaxObject = New Selector13(False, pbTaxObjId.NV).SelectByEffectivityDate(pbTaxObjId.NV, D(5, 5))
        Assert.IsType(Of alteviaNV0701)(NV)
        Assert.Empty(NV.EmpTaxes)
        Assert.Empty(NV.EmperTaxes)
    End Sub

End Class
