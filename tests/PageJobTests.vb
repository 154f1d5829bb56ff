Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' One test a job of the Issue/Receipt page (shared/JOBS.md), over HTTP through the started site,
''' each from the seed.
''' </summary>
Public Class PageJobTests
    ''' <summary>
    ''' Formatted as dd/MM/yyyy with the invariant culture, the form the page's date fields are
    ''' compared in; it is computed once per test run.
    ''' </summary>
    Private Shared ReadOnly Today As String = Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from the freshly loaded
    ''' schema and seed.
    ''' </summary>
    Public Sub New()
        Database.Reset()
    End Sub

    Private Shared Function Stock(ByVal code As String) As Integer
        ' The code is pasted straight into the SQL text, and the trimmed psql output is converted
        ' with CInt.
        Return CInt(Database.Scalar("SELECT lln_stock FROM ll_item WHERE itm_code = '" & code & "'"))
    End Function

    ''' <summary>An issue to Cardiology with its date, as the user fills the header.</summary>
    Private Shared Function NewIssue() As Browser
        ' Both the shown name and its hidden code field are set, the pair a pick from the
        ' client-side list would fill.
        Dim page As Browser = New Browser().Open()
        page("txtDate") = Today
        page("txtDNS") = "CARDIOLOGY"
        page("txtDNSHideList") = "CARD"
        Return page
    End Function

    <Fact>
    Public Sub OpenThePage()
        Dim page As Browser = New Browser().Open()
        Assert.Contains(">Issued To</label>", page.Html)
        ' A plain open defaults to an issue, with the employee field disabled and only the entry
        ' row in the item list.
        Assert.Equal("I", page("ddlType"))
        Assert.Contains("disabled=""disabled""", page.Tag("txtHKemployee"))
        Assert.Empty(page.Rows)
        Assert.NotEqual("", page.Tag("rptItemSelection_ctl01_txtITEMS"))
        page.Click("cmdSearch")
        ' After cmdSearch the From date is seven days before today and the To date is today;
        ' RuleTests shows the two become equal once the back-days setting is cleared.
        Assert.Equal(Date.Today.AddDays(-7).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), page("txtFRMdate"))
        Assert.Equal(Today, page("txtTOdate"))
    End Sub

    <Fact>
    Public Sub OpenFromANursingStation()
        ' Opened from a nursing station, the page switches to a return from a nursing-station
        ' outlet and fills the station in through the InsertDepartmentNursingStation script call.
        Dim page As Browser = New Browser("NS1").Open("Laundry/IssueReceipt.aspx?From=NS&Module=NURSING")
        Assert.Equal("R", page("ddlType"))
        Assert.Equal("N", page("ddlOuSel"))
        Assert.Contains(">Returned From</label>", page.Html)
        Assert.Equal("", page.Tag("cmdClose"))
        Assert.Contains("InsertDepartmentNursingStation('NS1','WARD ONE NURSING STATION','');", page.Html)
        Assert.Empty(page.Messages)
    End Sub

    <Fact>
    Public Sub ChooseReturnClearsTheItems()
        Dim page As Browser = NewIssue().AddItem("BS", "BED SHEET", "3")
        ' The type is changed first and btnClr then posts back, which drops the rows added under
        ' the issue type and shows the damage column for returns.
        page("ddlType") = "R"
        page.Click("btnClr")
        Assert.Empty(page.Rows)
        Assert.Contains("ChangeValue('R');", page.Html)
        Assert.Contains("$('.DamageClass').show();", page.Html)
    End Sub

    <Fact>
    Public Sub LookupListsForTheClient()
        Dim page As Browser = New Browser().Open()
        ' Outlets of type N come back as JSON sorted by name, so ICU comes before WARD ONE; items
        ' also carry their stock, 40 for TW in the seed.
        Assert.Equal("[{""value"":""ICU NURSING STATION"",""code"":""NS3""},{""value"":""WARD ONE NURSING STATION"",""code"":""NS1""}]",
                     page.GetText("Laundry/LaundryLookup.ashx?list=outlets&type=N&Module=LAUNDRY"))
        Assert.Equal("[{""value"":""ANNA THOMAS"",""code"":""E01""},{""value"":""RAVI KUMAR"",""code"":""E02""}]",
                     page.GetText("Laundry/LaundryLookup.ashx?list=employees&Module=LAUNDRY"))
        Assert.Contains("{""value"":""TOWEL"",""code"":""TW"",""stock"":40}", page.GetText("Laundry/LaundryLookup.ashx?list=items&Module=LAUNDRY"))
    End Sub

    <Fact>
    Public Sub ThePageLoadsItsScriptsAndFiles()
        Dim page As Browser = New Browser().Open()
        Assert.Contains("var LaundryModule = 'LAUNDRY';", page.Html)
        Assert.Contains("NewCal(&#39;txtDate&#39;,&#39;ddmmyyyy&#39;)", page.Tag("txtDate"))
        For Each name As String In {"ShowError", "ChangeValue", "InsertDepartmentNursingStation", "forFocusingCursor", "NewCal", "ValidAlphabet", "NumbersOnly", "EditIssueAndReciepts", "SetSearchDatatable"}
            Assert.Contains("function " & name & "(", page.Html)
        Next
        ' Group 1 is the path after a leading ../ in any href or src, and each such path is
        ' fetched through the same browser.
        For Each link As Match In Regex.Matches(page.Html, "(?:href|src)=""\.\./([^""]+)""")
            page.GetText(link.Groups(1).Value)
        Next
    End Sub

    <Fact>
    Public Sub AddAnItemRow()
        Dim page As Browser = NewIssue().AddItem("BS", "BED SHEET", "3").AddItem("TW", "TOWEL", "2")
        Assert.Equal({"1. BED SHEET x 3", "2. TOWEL x 2"}, page.Rows)
        Assert.Empty(page.Messages)
    End Sub

    <Fact>
    Public Sub EditAnItemRow()
        Dim page As Browser = NewIssue().AddItem("BS", "BED SHEET", "3").AddItem("TW", "TOWEL", "2")
        ' ctl01 is the first repeater row; Edit copies it into the entry row and sets
        ' hidFootItemSlno to 1, so the next Add replaces row 1 in place instead of appending a
        ' third row.
        page.Click("rptItemSelection$ctl01$imgEdit")
        Assert.Equal("BED SHEET", page("$txtITEMS"))
        Assert.Equal("3", page("$txtISSUEDquantity"))
        Assert.Equal("1", page("$hidFootItemSlno"))
        page("$txtISSUEDquantity") = "5"
        page.Click("$imgAdd")
        Assert.Equal({"1. BED SHEET x 5", "2. TOWEL x 2"}, page.Rows)
    End Sub

    <Fact>
    Public Sub DeleteAnItemRow()
        Dim page As Browser = NewIssue().AddItem("BS", "BED SHEET", "3").AddItem("TW", "TOWEL", "2").AddItem("PC", "PILLOW COVER", "1")
        ' ctl02 is the second row; after it is deleted the remaining rows are renumbered, so
        ' PILLOW COVER moves from 3 to 2.
        page.Click("rptItemSelection$ctl02$imgDelete")
        Assert.Equal({"1. BED SHEET x 3", "2. PILLOW COVER x 1"}, page.Rows)
    End Sub

    <Fact>
    Public Sub ClearTheEntryRow()
        Dim page As Browser = NewIssue()
        page("$txtITEMS") = "TOWEL"
        page("$txtISSUEDquantity") = "4"
        page.Click("$imgClear")
        ' The entry row is cleared by client script emptying the item, quantity and remarks
        ' inputs, and the item list is left as it was.
        Assert.Contains("$('[id$=_txtITEMS]').val('');$('[id$=_txtISSUEDquantity]').val('');$('[id$=_txtRemarks]').val('');", page.Html)
        Assert.Empty(page.Rows)
    End Sub

    <Fact>
    Public Sub SaveANewIssue()
        Dim page As Browser = NewIssue()
        page("txtRemarks") = "Ward's linen"
        ' The header remark is set before the row is added and saved, so it travels in the same
        ' postback as the save.
        page.AddItem("BS", "BED SHEET", "3").Click("cmdSave")
        Assert.Equal({"Info: Data Saved Successfully"}, page.Messages)
        Assert.Equal("", page("txtDNS"))
        Assert.Empty(page.Rows)
        ' A browser's partial postback runs the registered scripts after the form is replaced, so
        ' the last script to set the document number leaves the field the next save reads.
        Assert.Equal("", Regex.Matches(page.Html, "\$\('#hidDocNo'\)\.val\('(\w*)'\)").Last().Groups(1).Value)
        ' The seed holds three documents, so this save is expected as serial 4; the remark is
        ' expected with its apostrophe doubled in the stored value.
        Assert.Equal("I|D|CARD|Ward''s linen|BS|3", Database.Scalar("SELECT concat_ws('|', irc_transtype, irc_type, irc_dp_code, irc_remarks, iri_itm_code, iri_issued_qty) " &
                                                        "FROM ll_issue_receipt JOIN ll_issue_receipt_item ON iri_serial = irn_serial WHERE irn_serial = 4"))
        ' The seed stock of BS is 90 (see RuleTests), and issuing 3 leaves 90 − 3 = 87.
        Assert.Equal(87, Stock("BS"))
    End Sub

    <Fact>
    Public Sub SearchSavedDocuments()
        Dim page As Browser = New Browser().Open().Click("cmdSearch")
        ' Each search row is its cells joined with "|"; the default range holds all three seeded
        ' documents, and row 0 is the return to WARD ONE dated yesterday.
        Assert.Equal(3, page.SearchRows.Count)
        Assert.Equal("1|NURSING STATION|WARD ONE NURSING STATION|RETURN|ANNA THOMAS|2|" & Date.Today.AddDays(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & "|" & Today & "|",
                     page.SearchRows(0))
        page("txtDNSSearch") = "card"
        page("cmbOutlet") = "D"
        page.Click("btnSearch")
        ' Cells 1 and 2 are the outlet type and the name; the lower-case "card" still finds
        ' CARDIOLOGY, and only that department row remains.
        Assert.Equal({"DEPARTMENT|CARDIOLOGY"}, page.SearchRows.Select(Function(r) String.Join("|", r.Split("|"c).Skip(1).Take(2))))
        page("hdnOutlet") = "N"
        ' btnClear empties the name box but keeps the hdnOutlet filter N, so the two
        ' nursing-station rows come back and the nsSub tab is marked active.
        page.Click("btnClear")
        Assert.Equal("", page("txtDNSSearch"))
        Assert.Equal(2, page.SearchRows.Count)
        Assert.Contains("$('.nsSub').addClass('SummaryActive');", page.Html)
    End Sub

    <Fact>
    Public Sub CloseTheSearchView()
        ' Closing the search view shows the issue header again and removes the Search block from
        ' the markup.
        Dim page As Browser = New Browser().Open().Click("cmdSearch").Click("btnClose")
        Assert.NotEqual("", page.Tag("Tblissueheader"))
        Assert.Equal("", page.Tag("Search"))
        Assert.Contains("$('.issue').show();", page.Html)
    End Sub

    <Fact>
    Public Sub OpenASavedDocument()
        ' DoctrNo=3 loads seed document 3 read-only: its date is yesterday, the date and type are
        ' disabled, the type is R with employee E01, its one row is flagged as damaged, and Print
        ' is offered.
        Dim page As Browser = New Browser().Open("Laundry/IssueReceipt.aspx?DoctrNo=3&Module=LAUNDRY")
        Assert.Contains("value=""" & Date.Today.AddDays(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & """", page.Tag("txtDate"))
        Assert.Contains("disabled=""disabled""", page.Tag("txtDate"))
        Assert.Contains("value=""WARD ONE NURSING STATION""", page.Tag("txtDNS"))
        Assert.Contains("aspNetDisabled", page.Tag("ddlType"))
        Assert.Contains("<option selected=""selected"" value=""R"">", page.Html)
        Assert.Equal("E01", page("txtHKemployeeHideList"))
        Assert.Equal({"1. BED SHEET x 2"}, page.Rows)
        Assert.Equal("Y", page("rptItemSelection$ctl01$hidDamage"))
        Assert.NotEqual("", page.Tag("btnPrint"))
    End Sub

    <Fact>
    Public Sub ChangeAndSaveASavedDocument()
        Dim page As Browser = New Browser().Open("Laundry/IssueReceipt.aspx?DoctrNo=1&Module=LAUNDRY")
        ' Row 1 is edited to 12 and re-added before the save, so the stored rows, read in
        ' iri_order, keep their order.
        page.Click("rptItemSelection$ctl01$imgEdit")
        page("$txtISSUEDquantity") = "12"
        page.Click("$imgAdd").Click("cmdSave")
        Assert.Equal({"Info: Data Saved Successfully"}, page.Messages)
        Assert.Equal("BS 12|TW 5", Database.Scalar("SELECT string_agg(iri_itm_code || ' ' || iri_issued_qty, '|' ORDER BY iri_order) FROM ll_issue_receipt_item WHERE iri_serial = 1"))
        ' BS stock goes from the seed's 90 to 88, while TW, whose row was not changed, stays at
        ' 40.
        Assert.Equal(88, Stock("BS"))
        Assert.Equal(40, Stock("TW"))
    End Sub

    <Fact>
    Public Sub ClearTheForm()
        ' Cancel on a loaded document returns a blank new form: the fields are empty and enabled,
        ' no document number is kept, there are no rows, and Print is gone.
        Dim page As Browser = New Browser().Open("Laundry/IssueReceipt.aspx?DoctrNo=1&Module=LAUNDRY").Click("cmdCancel")
        Assert.Contains("value=""""", page.Tag("txtDate"))
        Assert.Contains("value=""""", page.Tag("txtDNS"))
        Assert.Contains("$('#txtDate').removeAttr('disabled');", page.Html)
        Assert.Equal("", page("hidDocNo"))
        Assert.Empty(page.Rows)
        Assert.DoesNotContain("aspNetDisabled", page.Tag("ddlType"))
        Assert.Equal("", page.Tag("btnPrint"))
        Assert.Contains("$('#cmdSave').removeAttr('disabled');", page.Html)
    End Sub

    <Fact>
    Public Sub CloseThePage()
        Dim page As Browser = New Browser().Open().Click("cmdClose")
        ' The page cannot close itself, so Close answers with script that closes the dialog in the
        ' parent window.
        Assert.Contains("window.parent.$('#CallingPageDiv').dialog('close');", page.Html)
    End Sub
End Class
