''' <summary>
''' Does the engine's part: opens the catalog, selects a tax object and prints what it defines.
''' Usage: revisions | ID DATE [--impl] [--lic PATH]
''' </summary>
Module Program

    ''' <summary>
    ''' Returns the process exit code: 0 after a listing or a printed tax object, 1 after any
    ''' exception, whose message alone goes to standard error, so usage and lookup failures all end
    ''' the same way. The "revisions" branch reads only Selector13's shared CatalogRevisions and
    ''' AvailableYears and never constructs a selector.
    ''' </summary>
    Function Main(ByVal Args As String()) As Integer
        If Args.Length = 1 AndAlso Args(0) = "revisions" Then
            For Each aRevision In Selector13.CatalogRevisions
                Console.WriteLine($"{aRevision.RevisionCode}  implemented {aRevision.ImplementationDate:yyyy-MM-dd}  effective {aRevision.EffectiveDate:yyyy-MM-dd}  released {aRevision.ReleaseDate:yyyy-MM-dd}")
                Console.WriteLine("    " & aRevision.Note.Replace(vbCrLf, vbCrLf & "    "))
            Next
            Console.WriteLine("Years: " & String.Join(", ", Selector13.AvailableYears))
            Return 0
        End If

        ' Array.IndexOf gives -1 when --lic is absent. When --lic is the last argument there is no
        ' path after it, and the usage check below rejects that case.
        Dim LicAt As Integer = Array.IndexOf(Args, "--lic")
        Dim AskedDate As Date
        Try
            ' ID and DATE must be the first two arguments; the flags can only follow them.
            ' "revisions" with extra arguments also reaches this point and then fails below as an
            ' unknown tax object id.
            If Args.Length < 2 OrElse LicAt = Args.Length - 1 Then Throw New ArgumentException("Usage: revisions | ID DATE [--impl] [--lic PATH]")
            ' The name check comes before Enum.Parse because Enum.Parse also accepts numeric
            ' strings such as "3". The lookup is case-sensitive, so "ak" is rejected where "AK"
            ' passes.
            If Array.IndexOf([Enum].GetNames(GetType(pbTaxObjId)), Args(0)) < 0 Then Throw New ArgumentException("Unknown tax object id: " & Args(0))
            Dim ObjId As pbTaxObjId = [Enum].Parse(GetType(pbTaxObjId), Args(0))
            ' The exact invariant format requires zero-padded parts: "2013-09-01" parses, but
            ' "2013-9-1" is refused.
            If Not Date.TryParseExact(Args(1), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, AskedDate) Then
                Throw New ArgumentException("Not a date (yyyy-mm-dd): " & Args(1))
            End If
            ' The argument after --lic is used as the path. Without --lic, the selector is built
            ' from the requested object id.
            Dim aSelector As Selector13 = If(LicAt >= 0, New Selector13(Args(LicAt + 1)), New Selector13(False, ObjId))
            ' --impl may appear anywhere after DATE. It switches the lookup from the effectivity
            ' date to the implementation date.
            Dim aTaxObject As ITaxObject = If(Args.Contains("--impl"), aSelector.SelectByImplementationDate(ObjId, AskedDate), aSelector.SelectByEffectivityDate(ObjId, AskedDate))
            Console.WriteLine($"Catalog {aSelector.Revision}, tax year {aSelector.TaxYear}")
            Print(aTaxObject)
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Walks employee taxes and then employer taxes. For each tax it prints its definitions' tables
    ''' and brackets, the pre-tax plans each definition recognizes, and then its UI prompts.
    ''' </summary>
    Private Sub Print(ByVal aTaxObject As ITaxObject)
        Console.WriteLine($"{aTaxObject.GetType().Name}: {aTaxObject.TaxObjName}, effective {aTaxObject.EffectiveDate:yyyy-MM-dd}, implemented {aTaxObject.ImplementationDate:yyyy-MM-dd}")
        For Each Taxes In {aTaxObject.EmpTaxes, aTaxObject.EmperTaxes}
            ' The label is chosen by reference identity with EmpTaxes, not by position in the
            ' array.
            Console.WriteLine(If(Taxes Is aTaxObject.EmpTaxes, "Employee taxes:", "Employer taxes:") & If(Taxes.Count = 0, " none", ""))
            For Each aTax As alteviaTaxDescription In Taxes
                Console.WriteLine($"  {aTax.ShortName} ({aTax.LongName})")
                For Each aDef In aTax.TaxDefinitions
                    For Each aTable In aDef.TaxTables
                        Console.WriteLine($"    Table {aTable.Name}")
                        For Each aBracket In aTable.Brackets
                            Console.WriteLine($"      floor {aBracket.Floor}  base {aBracket.Base}  rate {aBracket.Rate}")
                        Next
                    Next
                    ' Each pbPreTaxType value is tested against the definition's PreTaxRec; a
                    ' missing PreTaxRec yields no plans and prints "none". The query is lazy, so
                    ' Any and Join each re-run RecognizePlan.
                    Dim Plans = [Enum].GetValues(Of pbPreTaxType)().Where(Function(aPlan) aDef.PreTaxRec IsNot Nothing AndAlso aDef.PreTaxRec.RecognizePlan(aPlan))
                    Console.WriteLine("    Pre-tax plans recognized: " & If(Plans.Any(), String.Join(", ", Plans), "none"))
                Next
                For Each aPrompt In aTax.UIPrompts
                    ' A missing PickList prints no choices; otherwise each entry is written as
                    ' key=value.
                    Dim Choices = If(aPrompt.PickList Is Nothing, "", "  choices " & String.Join(", ", aPrompt.PickList.Select(Function(aChoice) $"{aChoice.Key}={aChoice.Value}")))
                    Console.WriteLine($"    Prompt {aPrompt.Desc}: default {aPrompt.DeftValue}{If(aPrompt.AssocValue Is Nothing, "", $"  associated {aPrompt.AssocValue}")}{Choices}")
                Next
            Next
        Next
    End Sub

End Module
