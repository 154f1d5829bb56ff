Imports System.Globalization
Imports Xunit

''' <summary>
''' The rules that the page's jobs rest on: each warning on its own wrong input, the stock rules of
''' a save, the search range and filters, the nursing station branches and the sign-in check.
''' </summary>
Public Class RuleTests
    Public Sub New()
        ' As in PageJobTests, every test starts from the reloaded seed.
        Database.Reset()
    End Sub

    ''' <summary>
    ''' The header's type, outlet type, name and hidden code are all set; an empty code and name
    ''' leave the header without a department.
    ''' </summary>
    Private Shared Function Entry(ByVal type As String, ByVal outletType As String, ByVal code As String, ByVal name As String) As Browser
        Dim page As Browser = New Browser().Open()
        page("txtDate") = Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        page("ddlType") = type
        page("ddlOuSel") = outletType
        page("txtDNS") = name
        page("txtDNSHideList") = code
        Return page
    End Function

    <Fact>
    Public Sub AddRowWarnsOnEachWrongIssueRow()
        ' Each case is {code, name, quantity} with its expected warning, written exactly as the
        ' page emits it, extra spaces included; 91 is one more than the BS seed stock of 90, and
        ' the last case expects the runtime's conversion message for "x".
        Dim cases = {({"", "", "3"}, "Item  name cannot be blank"),
                     ({"BS", "BED SHEET", ""}, "Issued quantity cannot be blank"),
                     ({"BS", "BED SHEET", "91"}, "Issued quantity should not be greater than stock quantity"),
                     ({"XX", "BED LINEN", "1"}, "No stock found for this item"),
                     ({"BS", "BED SHEET", "0"}, " Issued Quantity should not be zero"),
                     ({"BS", "BED SHEET", "x"}, "Conversion from string ""x"" to type 'Integer' is not valid.")}
        For Each c In cases
            Dim page As Browser = Entry("I", "D", "CARD", "CARDIOLOGY")
            ' The entry fields are set directly instead of through AddItem, so a blank name or
            ' code reaches the page as typed.
            page("$txtITEMS") = c.Item1(1)
            page("$txtITEMhideList") = c.Item1(0)
            page("$txtISSUEDquantity") = c.Item1(2)
            page.Click("$imgAdd")
            Assert.Equal({"Warning: " & c.Item2}, page.Messages)
            Assert.Empty(page.Rows)
        Next
        ' Adding the same item code twice warns and keeps the first row with quantity 1.
        Dim twice As Browser = Entry("I", "D", "CARD", "CARDIOLOGY").AddItem("BS", "BED SHEET", "1").AddItem("BS", "BED SHEET", "2")
        Assert.Equal({"Warning: Item already added"}, twice.Messages)
        Assert.Equal({"1. BED SHEET x 1"}, twice.Rows)
    End Sub

    <Fact>
    Public Sub AddRowChecksAReturnAgainstWhatWentToTheOutlet()
        ' A return needs the outlet first; NS1 was not issued 9 bed sheets, and PILLOW COVER was
        ' never issued to NS1.
        Assert.Equal({"Warning: Select department or outlet"}, Entry("R", "N", "", "").AddItem("BS", "BED SHEET", "1").Messages)
        Assert.Equal({"Warning: Return quantity should not be greater than total issued quantity"}, Entry("R", "N", "NS1", "WARD ONE NURSING STATION").AddItem("BS", "BED SHEET", "9").Messages)
        Assert.Equal({"Warning: Item not issued from this department/outlet"}, Entry("R", "N", "NS1", "WARD ONE NURSING STATION").AddItem("PC", "PILLOW COVER", "1").Messages)
    End Sub

    <Fact>
    Public Sub SaveWarnsOnEachMissingPart()
        ' The date is blanked after Entry fills it, so only the date is missing.
        Dim noDate As Browser = Entry("I", "D", "CARD", "CARDIOLOGY")
        noDate("txtDate") = ""
        Assert.Equal({"Warning: Issue/Receipt Date cannot be blank"}, noDate.AddItem("BS", "BED SHEET", "1").Click("cmdSave").Messages)
        Assert.Equal({"Warning: Department/Nursing Station cannot be blank"}, Entry("I", "D", "", "").AddItem("BS", "BED SHEET", "1").Click("cmdSave").Messages)
        Assert.Equal({"Warning: Cannot be proceed since items not included"}, Entry("I", "D", "CARD", "CARDIOLOGY").Click("cmdSave").Messages)
        Assert.Equal({"Warning: Taken by cannot be blank"}, Entry("R", "N", "NS1", "WARD ONE NURSING STATION").AddItem("BS", "BED SHEET", "1").Click("cmdSave").Messages)
        ' The document count is still the seed's 3, so none of the four warned saves wrote
        ' anything.
        Assert.Equal("3", Database.Scalar("SELECT count(*) FROM ll_issue_receipt"))
    End Sub

    <Fact>
    Public Sub SaveAddsARowStillInTheEntryRowFirst()
        Dim page As Browser = Entry("I", "D", "CARD", "CARDIOLOGY")
        page("$txtITEMS") = "TOWEL"
        page("$txtITEMhideList") = "TW"
        page("$txtISSUEDquantity") = "6"
        ' The TOWEL row is left in the entry row without Add; the save adds it first, and the
        ' stock falls from 40 to 40 − 6 = 34.
        page.Click("cmdSave")
        Assert.Equal({"Info: Data Saved Successfully"}, page.Messages)
        Assert.Equal("34", Database.Scalar("SELECT lln_stock FROM ll_item WHERE itm_code = 'TW'"))
    End Sub

    <Fact>
    Public Sub AReturnBringsTheStockBack()
        Dim page As Browser = Entry("R", "N", "NS1", "WARD ONE NURSING STATION")
        page("txtHKemployee") = "RAVI KUMAR"
        page("txtHKemployeeHideList") = "E02"
        ' A return with Damage ticked is stored with 0 issued, 3 received and damage Y, and it
        ' raises BS stock from 90 to 90 + 3 = 93.
        page("$chkDamage") = "on"
        page.AddItem("BS", "BED SHEET", "3").Click("cmdSave")
        Assert.Equal({"Info: Data Saved Successfully"}, page.Messages)
        Assert.Equal("R|E02|0|3|Y", Database.Scalar("SELECT concat_ws('|', irc_transtype, irc_em_code, iri_issued_qty, iri_received_qty, iri_damage) " &
                                                "FROM ll_issue_receipt JOIN ll_issue_receipt_item ON iri_serial = irn_serial WHERE irn_serial = 4"))
        Assert.Equal("93", Database.Scalar("SELECT lln_stock FROM ll_item WHERE itm_code = 'BS'"))
    End Sub

    <Fact>
    Public Sub AFailedSaveSavesNothing()
        Dim page As Browser = Entry("I", "D", "CARD", "CARDIOLOGY").AddItem("BS", "BED SHEET", "3").AddItem("TW", "TOWEL", "1")
        ' Changing the second row's hidden code to XX makes the save fail.
        page("rptItemSelection$ctl02$hidItemCode") = "XX"
        page.Click("cmdSave")
        Assert.Equal({"Warning: Sorry, Unable to save...Something went wrong "}, page.Messages)
        Assert.Equal({"1. BED SHEET x 3", "2. TOWEL x 1"}, page.Rows)
        ' The failed save leaves 3 documents and BS at 90 even though the BS row itself was valid,
        ' so both rows are rolled back together; the rows remain on the page.
        Assert.Equal("3|90", Database.Scalar("SELECT (SELECT count(*) FROM ll_issue_receipt) || '|' || lln_stock FROM ll_item WHERE itm_code = 'BS'"))
        ' Putting TW back lets the same page save successfully.
        page("rptItemSelection$ctl02$hidItemCode") = "TW"
        Assert.Equal({"Info: Data Saved Successfully"}, page.Click("cmdSave").Messages)
    End Sub

    <Fact>
    Public Sub SearchRangeStartsTodayWithoutBackDays()
        ' Scalar also runs statements with no output; with back days cleared, the search range is
        ' just today, and no seeded document falls in it.
        Database.Scalar("UPDATE ho_hospital SET ho_laundry_backdays = NULL")
        Dim page As Browser = New Browser().Open().Click("cmdSearch")
        Assert.Equal(page("txtTOdate"), page("txtFRMdate"))
        Assert.Empty(page.SearchRows)
    End Sub

    <Fact>
    Public Sub SearchFiltersByTypeUnlessANameIsTyped()
        ' A theatre document dated today, with type T and outlet OT1, is inserted so that the T
        ' filter has a row to find.
        Database.Scalar("INSERT INTO ll_issue_receipt (irc_ho_code, irc_transtype, irc_type, irc_ns_code, ird_refdate) VALUES ('H01', 'I', 'T', 'OT1', current_date)")
        Dim page As Browser = New Browser().Open().Click("cmdSearch")
        ' Cell 2 of each search row is the outlet name.
        Dim names = Function(b As Browser) b.SearchRows.Select(Function(r) r.Split("|"c)(2)).ToArray()
        page("hdnOutlet") = "T"
        Assert.Equal({"MAIN THEATRE"}, names.Invoke(page.Click("btnSearch")))
        Assert.Contains("$('.ttSub').addClass('SummaryActive');", page.Html)
        page("hdnOutlet") = "O"
        ' No seeded or inserted document has outlet type O, so that filter returns nothing.
        Assert.Empty(names.Invoke(page.Click("btnSearch")))
        page("txtDNSSearch") = "ward"
        page("cmbOutlet") = "N"
        ' With a name typed, the type search box decides and hdnOutlet O is ignored, returning
        ' both WARD ONE documents and marking the tot tab active.
        Assert.Equal({"WARD ONE NURSING STATION", "WARD ONE NURSING STATION"}, names.Invoke(page.Click("btnSearch")))
        Assert.Contains("$('.tot').addClass('SummaryActive');", page.Html)
        ' A From date without a two-digit day and month is rejected as an error rather than a
        ' warning.
        page("txtFRMdate") = "1/1/2026"
        Assert.Equal({"Error: Invalid Transaction Date"}, page.Click("btnSearchDate").Messages)
    End Sub

    <Fact>
    Public Sub NursingStationsThatCannotBeFilledIn()
        ' NS2 is a known station that is not mapped, XYZ is an unknown code, and OT1 is not a
        ' nursing station; the first two also disable Save, the third does not, and none of them
        ' fills the station in.
        Dim cases = {("NS2", "Warning: Ward Two Nursing Station  Not Mapped With Laundry", True),
                     ("XYZ", "Warning: Selected Nursing Station Not Mapped With Laundry", True),
                     ("OT1", "Warning: Unable to set specified outlet", False)}
        For Each c In cases
            Dim page As Browser = New Browser(c.Item1).Open("Laundry/IssueReceipt.aspx?From=NS&Module=NURSING")
            Assert.Equal({c.Item2}, page.Messages)
            Assert.Equal(c.Item3, page.Html.Contains("$('#cmdSave').attr('disabled', 'disabled');"))
            Assert.DoesNotContain("InsertDepartmentNursingStation('", page.Html)
        Next
    End Sub

    <Fact>
    Public Sub SignedOutRequestsGoToTheSignIn()
        ' A browser built with Nothing is not signed in, so it is sent to SignIn.aspx.
        Dim page As Browser = New Browser(Nothing).Open()
        Assert.Equal("SignIn.aspx", page.Url)
        ' The lookup handler also answers with the sign-in form, not JSON.
        Assert.Contains("name=""OutletCode""", page.GetText("Laundry/LaundryLookup.ashx?list=items"))
    End Sub
End Class
