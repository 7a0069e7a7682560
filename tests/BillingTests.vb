Imports Billing.DunningDeskApplication

''' <summary>
''' Tests the billing helpers from DunningDeskApplication as plain function calls, plus one layout
''' check on the real desk form.
''' </summary>
Public Class BillingTests

    <Fact>
    Public Sub ValidateInvoicePassesAValidInvoiceAndReturnsTheFirstFailure()
        ' Zero and exactly 1000000 both pass, so the accepted amount range includes both ends; the
        ' failing cases below sit one cent outside each bound.
        Assert.True(ValidateInvoice(New Invoice With {.ClientName = "Acme", .Amount = 1250D}).Succeeded)
        Assert.True(ValidateInvoice(New Invoice With {.ClientName = "Acme", .Amount = 0D}).Succeeded)
        Assert.True(ValidateInvoice(New Invoice With {.ClientName = "Acme", .Amount = 1000000D}).Succeeded)

        ' Both the name and the amount are bad here, yet the result names ClientName, so the name
        ' is checked before the amount and only the first failure comes back.
        Dim blank = ValidateInvoice(New Invoice With {.ClientName = " ", .Amount = -5D})
        Assert.False(blank.Succeeded)
        Assert.Equal("ClientName", blank.Subject)
        Assert.Equal("Field cannot be empty.", blank.Message)

        Dim negative = ValidateInvoice(New Invoice With {.ClientName = "Acme", .Amount = -0.01D})
        Assert.False(negative.Succeeded)
        Assert.Equal("Amount must be positive.", negative.Message)
        Dim tooLarge = ValidateInvoice(New Invoice With {.ClientName = "Acme", .Amount = 1000000.01D})
        Assert.False(tooLarge.Succeeded)
        Assert.Equal("Amount exceeds maximum limit.", tooLarge.Message)
    End Sub

    <Fact>
    Public Sub FindDuplicateInvoiceIdsListsEachRepeatedIdOnceInOrderOfItsSecondSighting()
        ' Ids A, B, A, a, A, B: A repeats at index 2 and B at index 5, giving A then B; the
        ' lowercase a does not count as A, and A's third sighting adds no second entry.
        Dim batch = {"A", "B", "A", "a", "A", "B"}.Select(Function(id) New Invoice With {.InvoiceId = id}).ToList()
        Assert.Equal({"A", "B"}, FindDuplicateInvoiceIds(batch))
    End Sub

    <Fact>
    Public Sub NormalizeTextTrimsAndTurnsEachLineBreakIntoOneSpace()
        ' CR LF, a lone CR and a lone LF each become exactly one space, so a CR LF pair does not
        ' give two spaces; outer spaces are trimmed.
        Assert.Equal("a b c d", NormalizeText("  a" & vbCrLf & "b" & vbCr & "c" & vbLf & "d  "))
        ' Input made only of whitespace trims to an empty string.
        Assert.Equal("", NormalizeText(" " & vbTab))
    End Sub

    <Fact>
    Public Sub JoinRowsToTextKeepsEachFieldInItsColumn()
        Dim rows As New List(Of List(Of String)) From {New List(Of String) From {"INV-1", "Acme, Inc."}, New List(Of String) From {"INV-2", "Line" & vbCrLf & "two"}}
        ' The comma inside a field becomes a space so it cannot be read as a column break, leaving
        ' two spaces after the name; rows are joined with Environment.NewLine, and a line break
        ' inside a field becomes one space.
        Assert.Equal("INV-1,Acme  Inc." & Environment.NewLine & "INV-2,Line two", JoinRowsToText(rows))
        Assert.Equal("a b c", JoinRowsToText(New List(Of List(Of String)) From {New List(Of String) From {"a" & vbLf & "b" & vbCr & "c"}}))
        ' Nothing gives an empty string rather than an exception.
        Assert.Equal("", JoinRowsToText(Nothing))
    End Sub

    <Fact>
    Public Sub ToJsonTextEscapesQuotesAndPutsNoCommaAfterTheLastPair()
        Dim fields As New Dictionary(Of String, String) From {{"id", "INV-1"}, {"note", "say ""hi"""}}
        ' Output has a two-space indent, one pair per line, a comma after every pair but the last,
        ' and embedded quotes escaped with a backslash.
        Assert.Equal(String.Join(Environment.NewLine, "{", "  ""id"": ""INV-1"",", "  ""note"": ""say \""hi\""""", "}"), ToJsonText(fields))
        Dim notes As New Dictionary(Of String, String) From {{"notes", "C:\bills" & vbCrLf & vbTab & "paid"}}
        Assert.Equal(String.Join(Environment.NewLine, "{", "  ""notes"": ""C:\\bills\u000d\u000a\u0009paid""", "}"), ToJsonText(notes))
        ' An empty dictionary gives {} on one line, not braces on two lines.
        Assert.Equal("{}", ToJsonText(New Dictionary(Of String, String)))
    End Sub

    <Fact>
    Public Sub DashboardKeepsTheBillingListAndItsSearchControlsInSight()
        ' Showing the form and pumping messages once lets layout run, so the Bounds compared below
        ' are final.
        Using form As New DunningDeskForm()
            form.Show()
            Application.DoEvents()
            ' Controls.Find searches nested controls, and Single fails the test if a name is
            ' missing or used twice.
            Dim find = Function(name As String) form.Controls.Find(name, True).Single().Bounds
            Assert.False(find("StatisticsGroupBox").IntersectsWith(find("BillingListGroupBox")))
            For Each name In {"SearchText", "CriteriaBox", "ApplyCriteriaButton", "ClearCriteriaButton"}
                Assert.False(find("BillingDataGrid").IntersectsWith(find(name)), name)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub FormatTableFollowsTheHeadersAndPadsToTheWidestCell()
        ' Columns follow the headers: the extra third cell is dropped and the short row is padded
        ' blank. Each column is its widest cell plus two, so Id/INV-1 gives 5+2=7 and
        ' Amount/1250.00 gives 7+2=9; the rule line is always 50 dashes.
        Dim table = FormatTable(New List(Of String) From {"Id", "Amount"}, New List(Of List(Of String)) From {New List(Of String) From {"INV-1", "1250.00", "extra"}, New List(Of String) From {"I2"}})
        Assert.Equal({"Id     |Amount   ", New String("-"c, 50), "INV-1  |1250.00  ", "I2     |         "}, table.Split({Environment.NewLine}, StringSplitOptions.None))
        ' Nothing for the headers gives an empty string.
        Assert.Equal("", FormatTable(Nothing, New List(Of List(Of String))))
    End Sub

    <Fact>
    Public Sub BuildFilePathAndWriteTextFileWriteTheExportFile()
        Dim folder = MedRelayDriver.TempPath()
        Directory.CreateDirectory(folder)
        ' The dot in the base name becomes an underscore, and the extension is added the same way
        ' with or without its leading dot.
        Dim target = BuildFilePath(folder, "inv.v2", ".csv")
        Assert.Equal(Path.Combine(folder, "inv_v2.csv"), target)
        Assert.Equal(target, BuildFilePath(folder, "inv.v2", "csv"))
        Assert.True(WriteTextFile(target, "INV-1,Acme"))
        Assert.Equal("INV-1,Acme", File.ReadAllText(target))

        ' A blank folder gives an empty path, and writing returns False rather than throwing, both
        ' for an empty path and for a folder that does not exist.
        Assert.Equal("", BuildFilePath(" ", "inv", "csv"))
        Assert.False(WriteTextFile("", "text"))
        Assert.False(WriteTextFile(Path.Combine(folder, "missing", "x.csv"), "text"))
        Directory.Delete(folder, True)
    End Sub

End Class
