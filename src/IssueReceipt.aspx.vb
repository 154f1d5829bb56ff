' Runs a laundry issue and receipt entry page where a user picks a department or nursing station,
' builds a list of items in a repeater, and saves it as one document through LaundryBLL. Page_Load
' sets up the date range, an optional nursing-station launch (From=NS) and, when a DoctrNo is
' given, loads that saved document for editing. rptItemSelection_ItemCommand rebuilds the item
' list from hidden fields in each repeater row and uses the footer row as the input line.
' cmdSave_Click commits any pending footer entry, validates, and sends a header DTO with its item
' DTOs. Session("statusBaseControl") and hidDocNo carry the locked-header state and the document
' number across postbacks.
Imports System.Text
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Public Class IssueReceipt
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared helper used for session checks, date parsing and formatting, logging and script
    ''' registration.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Reused by fillGrid. Most other methods create their own LaundryBLL instance.
    ''' </summary>
    Private _LaundryBLL As New LaundryBLL
    ''' <summary>
    ''' Holds the search grid result from the latest fillGrid call. A new page object is built on
    ''' each request, so nothing here survives a postback.
    ''' </summary>
    Dim _dt As New DataTable
    ''' <summary>
    ''' Search filters passed to GetSearchGrid. They start empty on each request and are set only
    ''' when the search text box has a value.
    ''' </summary>
    Dim deptns As String = ""
    Dim NAMEdeptns As String = ""
    ''' <summary>
    ''' Every request first checks the session. The first load then sets defaults and optional
    ''' launch modes, and postbacks only re-sync the client with the chosen type. The view toggles
    ''' at the end put the page back into entry mode before any click handler runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genFun.CheckSession()
        If Not Page.IsPostBack Then
            txtTOdate.Value = _genFun.GetDateString(Now.Date, "dd/MM/yyyy")
            ' The back-days count is read per head office (Session("HoCode")) and negated so that
            ' AddDays moves backwards. A value of 7 puts the from-date seven days before today.
            Dim CountBackdate As Integer = New LaundryBLL().GetLaundryQueryBackdays(Trim(CStr(Session("HoCode"))))
            CountBackdate *= -1
            txtFRMdate.Value = _genFun.GetDateString(Now.Date.AddDays(CountBackdate), "dd/MM/yyyy")
            ' The hidden copies keep the initial range on the client.
            hidFrmDate.Value = txtFRMdate.Value
            hidToDate.Value = txtTOdate.Value
            ' A From=NS launch forces nursing station mode and receipt type, then checks that the
            ' session's outlet is mapped to laundry before it fills the outlet in.
            If Len(Request("From")) > 0 Then
                If Request("From") = "NS" Then
                    ddlOuSel.SelectedValue = "N"
                    ddlType.SelectedValue = "R"
                    If Len(Session("OutletCode").ToString) > 0 Then
                        Dim MappedCount As Integer = New LaundryBLL().ConfirmOutletMapped(Trim(CStr(Session("HoCode"))), Trim(Session("OutletCode").ToString()))
                        ' A count of zero or less means the outlet is unmapped. The warning uses
                        ' the outlet's description when the nursing station list contains it, and
                        ' a generic text otherwise. It is proper-cased and JavaScript-encoded
                        ' before it goes into the script.
                        If MappedCount <= 0 Then
                            Dim dtoutlets As DataTable
                            Dim NursingDesc As String = ""
                            dtoutlets = (New NurseStationBLL()).GetOutlets("", "N", "NS", "")
                            If (dtoutlets.Select("OU_CODE='" & Trim(Session("OutletCode").ToString) & "'").Count > 0) Then
                                dtoutlets = dtoutlets.Select("OU_CODE='" & Trim(Session("OutletCode").ToString) & "'").CopyToDataTable()
                                NursingDesc = dtoutlets.Rows(0)("OUC_DESC")
                            End If

                            If Len(NursingDesc) > 0 Then
                                NursingDesc += "  not mapped with laundry"
                            Else
                                NursingDesc = "Selected nursing station not mapped with laundry"
                            End If
                            RunScript("ShowError('Warning','" & System.Web.HttpUtility.JavaScriptStringEncode(StrConv(Trim(NursingDesc), vbProperCase)) & "');", False)
                            ' The save button is disabled on the client, and Exit Sub leaves
                            ' Page_Load at once. The label setup, the DoctrNo handling and the
                            ' view toggles at the end of this method do not run on this path.
                            RunScript("$('#cmdSave').attr('disabled', 'disabled');", True)
                            Exit Sub
                        End If
                        ''section added for autopopulation of nursing station starts here 

                        Dim dtSavedOutlets As DataTable
                        dtSavedOutlets = New LaundryBLL().GetSavedOutlets(Trim(CStr(Session("HoCode"))))


                        ' Only saved outlets with DOC_TYPE 'N' and the session's outlet code
                        ' match. The first match's code and department name go to the client
                        ' InsertDepartmentNursingStation function, which fills the
                        ' department/outlet field.
                        If (dtSavedOutlets.Select("DOC_TYPE='N' and OU_CODE='" & Trim(Session("OutletCode").ToString) & "'").Count > 0) Then
                            dtSavedOutlets = dtSavedOutlets.Select("DOC_TYPE='N' and OU_CODE='" & Trim(Session("OutletCode").ToString) & "'").CopyToDataTable()

                            _genFun.RunScript(Me, "InsertDepartmentNursingStation('" & System.Web.HttpUtility.JavaScriptStringEncode(Convert.ToString(dtSavedOutlets.Rows(0)("OU_CODE"))) & "','" & System.Web.HttpUtility.JavaScriptStringEncode(Convert.ToString(dtSavedOutlets.Rows(0)("DEPNAME"))) & "','');", True)

                        Else
                            ' No saved outlet row means nothing can be filled in, so the load also
                            ' stops here, with the same skipped steps as the unmapped case.
                            RunScript("ShowError('Warning','" & "Unable to set specified outlet" & "');", False)
                            Exit Sub
                        End If
                        ''section added for autopopulation of nursing station ends here 
                    End If
                End If
            End If
            ' The type dropdown decides the party label and whether the housekeeping employee
            ' field can be edited. That field is disabled for issues and editable for receipts.
            Dim IssueOrReceipt As String = ddlType.SelectedValue
            If IssueOrReceipt = "I" Then
                lblIssueOrRetun.InnerHtml = "Issued To"
                txtHKemployee.Disabled = True
            Else
                lblIssueOrRetun.InnerHtml = "Received From"
                ' Launched from a nursing station, a receipt is worded as a return and the close
                ' button is hidden.
                If Len(Request("From")) > 0 Then
                    If Request("From") = "NS" Then
                        lblIssueOrRetun.InnerText = "Returned From"
                        cmdClose.Visible = False
                    End If
                End If
                txtHKemployee.Disabled = False
            End If
            Try
                ' With a DoctrNo in the query string, the saved document is loaded, and its header
                ' controls are flagged as locked in the session. hidDocNo makes the next save an
                ' edit rather than an add. FillRepeaterBySlno takes an Integer, so a non-numeric
                ' DoctrNo fails at the call and is logged by the Catch below.
                If Not IsNothing(Request("DoctrNo")) Then
                    ListGridViewforSearch(Request("DoctrNo").Trim)
                    Session.Add("statusBaseControl", "disabled")
                    hidDocNo.Value = Request("DoctrNo").Trim()
                    btnPrint.Visible = True
                    txtDNS.Style.Add("width", "40%")
                    FillRepeaterBySlno(hidDocNo.Value)
                Else
                    ' With no document, an empty repeater is bound, the first menu entry in the
                    ' parent frame is highlighted again, and the item list gets its empty schema
                    ' through initializeDatas.
                    rptItemSelection.DataSource = New DataTable()
                    rptItemSelection.DataBind()
                    RunScript("$('.SMenuActive', window.parent.document).removeClass('SMenuActive');", False)
                    RunScript("$('.SMenu:first', window.parent.document).addClass('SMenuActive');", False)
                    DataEntryVisible()
                    initializeDatas()
                    ' Clearing the flag stops rptItemSelection_ItemCommand from re-locking the
                    ' header controls on later postbacks.
                    Session("statusBaseControl") = ""
                End If
            Catch ex As Exception
                _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            End Try
        Else
            Dim IssueOrReceipt As String = ddlType.SelectedValue
            ' On postbacks the client ChangeValue function is called again with the current type.
            ' The type value is JavaScript-encoded because it goes into the script text.
            _genFun.RunScript(Me, "ChangeValue('" & System.Web.HttpUtility.JavaScriptStringEncode(IssueOrReceipt) & "');", False)
        End If
        ' These toggles run on every load that reaches here. The search handlers call
        ' SearchVisible after Page_Load, so they override this entry view.
        Search.Visible = False
        Tblissueheader.Visible = True
        divItemSelection.Visible = True
        Searchcontent.Visible = False
    End Sub
    ''' <summary>
    ''' Loads one saved document by serial number into the form and the item repeater, then locks
    ''' the header controls. It returns True when no rows are found as well, and False only when an
    ''' exception is caught and logged.
    ''' </summary>
    Private Function FillRepeaterBySlno(ByVal SlNo As Integer) As Boolean
        Try
            Dim dt As DataTable = New LaundryBLL().GetIssueAndRecieptBySlNo(Session("HoCode"), SlNo)
            If Not IsNothing(dt) And dt.Rows.Count > 0 Then
                Dim dtIssueandReceiptDetails As DataTable
                Dim strFields() As String = {"IRD_REFDATE", "IRC_TYPE", "OUTLETNAME", "OUTLETCODE", "IRC_REMARKS", "IRN_SERIAL", "IRC_TRANSTYPE", "EM_CODE", "EMC_NAME"}
                ' ToTable with distinct=True collapses the detail rows to their unique header
                ' values, and only the first of them is read. Header fields that vary between
                ' detail rows would give several distinct rows here.
                dtIssueandReceiptDetails = dt.DefaultView.ToTable(True, strFields)
                txtDate.Value = dtIssueandReceiptDetails.Rows(0)("IRD_REFDATE")
                If IsDBNull(dtIssueandReceiptDetails.Rows(0)("IRC_REMARKS")) Then
                    txtRemarks.Value = ""
                Else
                    txtRemarks.Value = dtIssueandReceiptDetails.Rows(0)("IRC_REMARKS")
                End If
                ' The housekeeping employee is filled in only for a receipt ('R', compared in
                ' upper case) whose code, name and type are all non-null. In every other case the
                ' three employee fields are blanked.
                If (Not IsDBNull(dtIssueandReceiptDetails.Rows(0)("EM_CODE")) And Not IsDBNull(dtIssueandReceiptDetails.Rows(0)("EMC_NAME")) And Not IsDBNull(dtIssueandReceiptDetails.Rows(0)("IRC_TRANSTYPE"))) Then
                    If dtIssueandReceiptDetails.Rows(0)("IRC_TRANSTYPE").ToString.ToUpper = "R" Then
                        txtHKemployee.Value = dtIssueandReceiptDetails.Rows(0)("EMC_NAME")
                        txtHKemployeeActiveList.Value = dtIssueandReceiptDetails.Rows(0)("EMC_NAME")
                        txtHKemployeeHideList.Value = dtIssueandReceiptDetails.Rows(0)("EM_CODE")
                    Else
                        txtHKemployee.Value = ""
                        txtHKemployeeActiveList.Value = ""
                        txtHKemployeeHideList.Value = ""
                    End If
                Else
                    txtHKemployee.Value = ""
                    txtHKemployeeActiveList.Value = ""
                    txtHKemployeeHideList.Value = ""
                End If
                If Not IsDBNull(dtIssueandReceiptDetails.Rows(0)("IRC_TYPE")) Then
                    ddlOuSel.SelectedValue = dtIssueandReceiptDetails.Rows(0)("IRC_TYPE")
                End If
                ' IIf evaluates both of its arguments, but reading a DBNull field does not throw,
                ' so the empty-string fallback is safe to use here.
                txtDNS.Value = IIf(IsDBNull(dtIssueandReceiptDetails.Rows(0)("OUTLETNAME")), "", dtIssueandReceiptDetails.Rows(0)("OUTLETNAME"))
                txtDNSHideList.Value = IIf(IsDBNull(dtIssueandReceiptDetails.Rows(0)("OUTLETCODE")), "", dtIssueandReceiptDetails.Rows(0)("OUTLETCODE"))
                If Not IsDBNull(dtIssueandReceiptDetails.Rows(0)("IRC_TRANSTYPE")) Then
                    ddlType.SelectedValue = dt.Rows(0)("IRC_TRANSTYPE")
                End If
                ' The label and the employee field follow the type just loaded from the document,
                ' not the dropdown's earlier value.
                Dim IssueOrReceipt As String = ddlType.SelectedValue
                If IssueOrReceipt = "I" Then
                    lblIssueOrRetun.InnerHtml = "Issued To"
                    txtHKemployee.Disabled = True
                    txtHKemployee.Attributes.Remove("Mandatory")
                Else
                    lblIssueOrRetun.InnerHtml = "Received From"
                    txtHKemployee.Disabled = False
                    txtHKemployee.Attributes.Add("class", "Mandatory")
                End If
                ' The date, the department/outlet selector and the type are locked so that an edit
                ' cannot move the document. cmdCancel_Click and a successful save enable the two
                ' dropdowns again.
                txtDate.Disabled = True
                ddlOuSel.Enabled = False
                txtDNS.Disabled = True
                ddlType.Enabled = False
                ' The full detail table, one row per item, is bound. The repeater template reads
                ' its per-item hidden fields from these columns.
                rptItemSelection.DataSource = dt
                rptItemSelection.DataBind()
            End If
            Return True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Binds an empty table that has the item columns, so the repeater renders its header and
    ''' footer input row with no items.
    ''' </summary>
    Private Function FillRepeater() As Boolean
        Try
            Dim dt As New DataTable
            dt.Columns.Add("SLno")
            dt.Columns.Add("ItemName")
            dt.Columns.Add("STOCK")
            dt.Columns.Add("Quantity")
            dt.Columns.Add("Remarks")
            dt.Columns.Add("Damage")
            rptItemSelection.DataSource = dt
            rptItemSelection.DataBind()
            Return True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Handles the repeater's row commands. The current item list is not kept on the server: each
    ''' command rebuilds it from the hidden fields of the rendered rows, changes it, and binds it
    ''' again. The footer row serves as the input line for adding and editing.
    ''' </summary>
    Protected Sub rptItemSelection_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptItemSelection.ItemCommand
        Try
            Dim dt As New DataTable
            Dim dr As DataRow
            Dim BaseControlsDisabled As Boolean = False
            Dim Slno As Integer = 0
            Dim i As Integer = 0
            ' Columns added without a type are String columns. This is why the Select filters
            ' below quote SLno and ItemName as text.
            dt.Columns.Add("SLno")
            dt.Columns.Add("ItemCode")
            dt.Columns.Add("ItemName")
            dt.Columns.Add("STOCK")
            dt.Columns.Add("Quantity")
            dt.Columns.Add("Remarks")
            dt.Columns.Add("Damage")
            ViewState.Item("Added") = ""
            ' A locked header (a loaded document) is re-locked on the client at the start of every
            ' command, because each postback renders the page again.
            If CStr(Session("statusBaseControl")) = "disabled" Then
                setBaseControlsDisabled()
                BaseControlsDisabled = True
            End If
            Select Case e.CommandName
                Case "AddRow"
                    ' The footer item is the last child of the repeater's Controls collection.
                    ' Controls(0) of that child is the container where FindControl looks up the
                    ' input fields.
                    Dim ctlInitial As System.Web.UI.Control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                    If CType(ctlInitial.FindControl("txtITEMS"), TextBox).Text = "" Then
                        RunScript("ShowError('Warning','Item  name cannot be blank');", False)
                        CType(ctlInitial.FindControl("txtITEMS"), TextBox).Focus()
                        Exit Sub
                    End If
                    If CType(ctlInitial.FindControl("txtISSUEDquantity"), TextBox).Text = "" Then
                        RunScript("ShowError('Warning','Issued quantity cannot be blank');", False)
                        CType(ctlInitial.FindControl("txtISSUEDquantity"), TextBox).Focus()
                        Exit Sub
                    End If
                    Dim dtStock As DataTable
                    ' For issues the quantity must not exceed the item's current laundry stock
                    ' (LLN_STOCK). Non-numeric quantity text makes CInt throw, and the Catch at
                    ' the end shows that message.
                    If ddlType.SelectedValue = "I" Then
                        dtStock = (New LaundryBLL()).GetItemStockForIssueAndReceipt(Session("HoCode"), CType(ctlInitial.FindControl("txtITEMhideList"), HtmlControls.HtmlInputHidden).Value, ddlType.SelectedValue, "", "")
                        If dtStock.Rows.Count > 0 Then
                            If CInt(CType(ctlInitial.FindControl("txtISSUEDquantity"), TextBox).Text) > CInt(dtStock.Rows(0)("LLN_STOCK")) Then
                                RunScript("ShowError('Warning','Issued quantity should not be greater than stock quantity');", False)
                                CType(ctlInitial.FindControl("txtISSUEDquantity"), TextBox).Focus()
                                Exit Sub
                            End If
                        Else
                            RunScript("ShowError('Warning','No stock found for this item');", False)
                            Exit Sub
                        End If
                    Else
                        ' For receipts a department or outlet must be chosen first. The quantity
                        ' is then checked against the total already issued to it (STOCKQTY), so no
                        ' more can be returned than was sent.
                        If txtDNS.Value = "" Then
                            RunScript("ShowError('Warning','Select department or outlet');", False)
                            txtDNS.Focus()
                            Exit Sub
                        End If
                        dtStock = (New LaundryBLL()).GetItemStockForIssueAndReceipt(Session("HoCode"), CType(ctlInitial.FindControl("txtITEMhideList"), HtmlControls.HtmlInputHidden).Value, ddlType.SelectedValue, ddlOuSel.SelectedValue, txtDNSHideList.Value)
                        ' A missing table, no rows or a null first column all mean nothing of this
                        ' item was issued to that department or outlet.
                        If Not IsNothing(dtStock) And dtStock.Rows.Count > 0 And Not IsDBNull(dtStock.Rows(0)(0)) Then
                            If CInt(CType(ctlInitial.FindControl("txtISSUEDquantity"), TextBox).Text) > CInt(dtStock.Rows(0)("STOCKQTY")) Then
                                RunScript("ShowError('Warning','Return quantity should not be greater than total issued quantity');", False)
                                CType(ctlInitial.FindControl("txtISSUEDquantity"), TextBox).Focus()
                                Exit Sub
                            End If
                        Else
                            RunScript("ShowError('Warning','Item not issued from this department/outlet');", False)
                            txtDNS.Focus()
                            Exit Sub
                        End If
                    End If
                    If (CType(ctlInitial.FindControl("txtITEMS"), TextBox).Text = "") Then
                        RunScript("ShowError('Warning','Item Name cannot be blank');", False)
                        CType(ctlInitial.FindControl("txtITEMS"), TextBox).Focus()
                        Exit Sub
                    End If
                    ' The zero check runs after the stock comparison, so a zero or negative
                    ' quantity passes the stock check and is then rejected here.
                    If Val(CType(ctlInitial.FindControl("txtISSUEDquantity"), TextBox).Text) <= 0 Then
                        RunScript("ShowError('Warning',' Issued Quantity should not be zero');", False)
                        CType(ctlInitial.FindControl("txtISSUEDquantity"), TextBox).Focus()
                        Exit Sub
                    End If
                    ctlInitial = Nothing

                    ' Add New Item Details 
                    Dim ch As System.Web.UI.WebControls.Repeater
                    ch = rptItemSelection
                    dt.Clear()

                    ' The list is rebuilt from the hidden fields of each existing row and
                    ' renumbered from 1. SLno therefore always runs 1..n in display order.
                    For i = 0 To rptItemSelection.Items.Count - 1
                        dr = dt.NewRow
                        Slno += 1
                        dr.Item("SLno") = Slno
                        dr.Item("Itemcode") = CType(ch.Items(i).FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value
                        dr.Item("ItemName") = CType(ch.Items(i).FindControl("hidItemName"), HtmlControls.HtmlInputHidden).Value
                        dr.Item("STOCK") = CType(ch.Items(i).FindControl("hidStock"), HtmlControls.HtmlInputHidden).Value
                        dr.Item("Quantity") = Val(CType(ch.Items(i).FindControl("hidIssuedQuantity"), HtmlControls.HtmlInputHidden).Value)
                        dr.Item("Remarks") = CType(ch.Items(i).FindControl("hidRemarks"), HtmlControls.HtmlInputHidden).Value
                        dr.Item("Damage") = CType(ch.Items(i).FindControl("hidDamage"), HtmlControls.HtmlInputHidden).Value
                        dt.Rows.Add(dr)
                    Next
                    ch = Nothing

                    Dim footerControl As System.Web.UI.Control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                    ' In edit mode (hdnMode "E", set by EditRow) with a footer serial that still
                    ' exists, the existing row is updated in place and edit mode ends. Otherwise
                    ' the item name must not be in the list yet, and a new row takes the next
                    ' serial, so adding to three rows gives SLno 4.
                    If Not dt.Select("SLno='" & CType(footerControl.FindControl("hidFootItemSlno"), HtmlControls.HtmlInputHidden).Value & "'").Count = 0 And hdnMode.Value = "E" Then
                        hdnMode.Value = ""
                        dr = dt.Select("SLno='" & CType(footerControl.FindControl("hidFootItemSlno"), HtmlControls.HtmlInputHidden).Value & "'").FirstOrDefault
                    Else
                        ' Single quotes are doubled because the name is placed inside a quoted
                        ' DataTable filter expression.
                        If dt.Select("ItemName='" & CType(footerControl.FindControl("txtITEMS"), TextBox).Text.Replace("'", "''") & "'").Count = 0 Then
                            dr = dt.NewRow

                            Slno += 1
                            dr.Item("SlNo") = Slno
                        Else
                            RunScript("ShowError('Warning','Item already added');", False)
                            CType(footerControl.FindControl("txtITEMS"), TextBox).Focus()
                            Exit Sub
                        End If
                    End If
                    dr.Item("ItemCode") = CType(footerControl.FindControl("txtITEMhideList"), HtmlControls.HtmlInputHidden).Value
                    dr.Item("ItemName") = CType(footerControl.FindControl("txtITEMS"), TextBox).Text
                    dr.Item("STOCK") = CType(footerControl.FindControl("TxtStock"), TextBox).Text
                    dr.Item("Quantity") = Val(CType(footerControl.FindControl("txtISSUEDquantity"), TextBox).Text)
                    dr.Item("Remarks") = CType(footerControl.FindControl("txtRemarks"), HtmlControls.HtmlInputText).Value
                    ' The damage checkbox is stored as "Y" or "N". rptItemSelection_ItemDataBound
                    ' shows or hides the damage column by type.
                    If CType(footerControl.FindControl("chkDamage"), HtmlControls.HtmlInputCheckBox).Checked = True Then
                        dr.Item("Damage") = "Y"
                    Else
                        dr.Item("Damage") = "N"
                    End If

                    ' A new row is not yet in the table, so its name is not found and it is added.
                    ' An edited row is already in the table and now carries the new name, so it is
                    ' found and not added a second time.
                    If dt.Select("ItemName='" & CType(footerControl.FindControl("txtITEMS"), TextBox).Text.Replace("'", "''") & "'").Count = 0 Then dt.Rows.Add(dr)
                    dt.AcceptChanges()

                    rptItemSelection.DataSource = dt
                    rptItemSelection.DataBind()
                    ' Binding recreates the footer, so the focus and the client click move to the
                    ' fresh item input that the new binding produced.
                    ViewState.Item("Added") = "Y"
                    rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtITEMS").Focus()
                    RunScript("$('#rptItemSelection_txtITEMS').click();", False)
                    footerControl = Nothing
                ' Copies every row except the one whose hidden serial equals the command argument,
                ' renumbering as it goes. Deleting SLno 2 of 3 leaves the old row 3 as SLno 2.
                Case "DeleteRow"
                    Dim ch As System.Web.UI.WebControls.Repeater
                    ch = rptItemSelection
                    dt.Clear()
                    For i = 0 To rptItemSelection.Items.Count - 1
                        If e.CommandArgument <> CType(ch.Items(i).FindControl("hidSLno"), HtmlControls.HtmlInputHidden).Value Then
                            dr = dt.NewRow
                            Slno += 1
                            dr.Item("SlNo") = Slno
                            dr.Item("ItemCode") = CType(ch.Items(i).FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value
                            dr.Item("ItemName") = CType(ch.Items(i).FindControl("hidItemName"), HtmlControls.HtmlInputHidden).Value
                            dr.Item("STOCK") = CType(ch.Items(i).FindControl("hidStock"), HtmlControls.HtmlInputHidden).Value
                            dr.Item("Quantity") = CType(ch.Items(i).FindControl("hidIssuedQuantity"), HtmlControls.HtmlInputHidden).Value
                            dr.Item("Remarks") = CType(ch.Items(i).FindControl("hidRemarks"), HtmlControls.HtmlInputHidden).Value
                            dr.Item("Damage") = CType(ch.Items(i).FindControl("hidDamage"), HtmlControls.HtmlInputHidden).Value
                            dt.Rows.Add(dr)
                        End If
                    Next
                    ch = Nothing
                    dt.AcceptChanges()
                    rptItemSelection.DataSource = dt
                    rptItemSelection.DataBind()
                    rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtITEMS").Focus()
                    RunScript("$('#rptItemSelection_txtITEMS').click();", False)
                ' Clears only the footer inputs on the client. The list itself is not rebuilt or
                ' bound again.
                Case "ClearRow"
                    'Clear Row Item
                    RunScript("$('[id$=_txtITEMS]').val('');$('[id$=_txtISSUEDquantity]').val('');$('[id$=_txtRemarks]').val('');", True)
                    rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtITEMS").Focus()
                    RunScript("$('#rptItemSelection_txtITEMS').click();", False)
                ' Puts the chosen row's values into the footer inputs and records its serial in
                ' hidFootItemSlno. With hdnMode set to "E", the next AddRow updates that row
                ' instead of adding a new one. The list is not bound again here, so the rendered
                ' rows stay as they are.
                Case "EditRow"
                    hdnMode.Value = "E"
                    Dim ch As System.Web.UI.WebControls.Repeater
                    ch = rptItemSelection
                    dt.Clear()
                    For i = 0 To rptItemSelection.Items.Count - 1
                        If e.CommandArgument = CType(ch.Items(i).FindControl("hidSLno"), HtmlControls.HtmlInputHidden).Value Then
                            Dim footerControl As System.Web.UI.Control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                            If dt.Select("ItemName='" & CType(footerControl.FindControl("txtITEMS"), TextBox).Text.Replace("'", "''") & "'").Count = 0 Then
                                CType(footerControl.FindControl("txtITEMactiveList"), HtmlControls.HtmlInputHidden).Value = CType(rptItemSelection.Items(i).FindControl("hidItemName"), HtmlControls.HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtITEMS"), TextBox).Text = CType(rptItemSelection.Items(i).FindControl("hidItemName"), HtmlControls.HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtITEMhideList"), HtmlControls.HtmlInputHidden).Value = CType(rptItemSelection.Items(i).FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtISSUEDquantity"), TextBox).Text = CType(rptItemSelection.Items(i).FindControl("hidIssuedQuantity"), HtmlControls.HtmlInputHidden).Value
                                CType(footerControl.FindControl("TxtStock"), TextBox).Text = CType(rptItemSelection.Items(i).FindControl("hidStock"), HtmlControls.HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidFootItemSlno"), HtmlControls.HtmlInputHidden).Value = CType(rptItemSelection.Items(i).FindControl("hidSLno"), HtmlControls.HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtRemarks"), HtmlControls.HtmlInputText).Value = CType(rptItemSelection.Items(i).FindControl("hidRemarks"), HtmlControls.HtmlInputHidden).Value
                                If CType(rptItemSelection.Items(i).FindControl("hidDamage"), HtmlControls.HtmlInputHidden).Value = "Y" Then
                                    CType(footerControl.FindControl("chkDamage"), HtmlControls.HtmlInputCheckBox).Checked = True
                                Else
                                    CType(footerControl.FindControl("chkDamage"), HtmlControls.HtmlInputCheckBox).Checked = False
                                End If
                            End If
                            footerControl = Nothing
                        End If
                    Next
                    ch = Nothing
                    rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtITEMS").Focus()
                    RunScript("$('#rptItemSelection_txtITEMS').click();", False)
                    ' The header is locked a second time after the footer is filled, so it stays
                    ' disabled when editing inside a loaded document.
                    If BaseControlsDisabled = True Then
                        setBaseControlsDisabled()
                    End If
                    RunScript("$('#rptItemSelection_txtITEMS').focus();", True)
            End Select
        Catch ex As Exception
            RunScript("ShowError('Warning','" & System.Web.HttpUtility.JavaScriptStringEncode(ex.Message) & "');", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Registers a script through ScriptManager. The key joins the current second with a random
    ''' number, so several scripts registered in one request are each kept instead of dropped as
    ''' repeats. addScriptTag wraps the script in a jQuery document-ready handler. The final True of
    ''' the call adds the script element itself.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag = True Then Script = "$(document).ready(function() {   " & Script & "});"
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub
    ''' <summary>
    ''' Resets the form for a new document and enables the type and department/outlet dropdowns
    ''' again, which loading a document had disabled.
    ''' </summary>
    Protected Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            clear()
            RunScript("forFocusingCursor();", False)
            ddlType.Enabled = True
            ddlOuSel.Enabled = True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Protected Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            RunScript("window.parent.$('#CallingPageDiv').dialog('close');", False)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Empties the header fields and the item list, sets the employee field again by the current
    ''' type, and unlocks the header. Clearing hidDocNo and txtDNSHideList makes the next save add a
    ''' new document with no leftover department or outlet code.
    ''' </summary>
    Sub clear()
        Try
            txtDate.Value = ""
            txtDNS.Value = ""
            txtRemarks.Value = ""
            txtHKemployee.Value = ""
            txtHKemployeeActiveList.Value = ""
            txtHKemployeeHideList.Value = ""
            Dim IssueOrReceipt As String = ddlType.SelectedValue
            If IssueOrReceipt = "I" Then
                lblIssueOrRetun.InnerHtml = "Issued To"
                txtHKemployee.Disabled = True
            Else
                lblIssueOrRetun.InnerHtml = "Received From"
                txtHKemployee.Disabled = False
            End If
            ' Binding Nothing clears the items first. initializeDatas then binds the empty schema
            ' so that the footer input row appears again.
            rptItemSelection.DataSource = Nothing
            rptItemSelection.DataBind()
            initializeDatas()
            RunScript("$('#cmdSave').removeAttr('disabled');", False)
            setBaseControlsEnabled()
            btnPrint.Visible = False
            hidDocNo.Value = ""
            txtDNSHideList.Value = ""
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Sub initializeDatas()
        Try
            FillRepeater()
            ' The width set here differs from the one used when a document is loaded in Page_Load.
            txtDNS.Style.Add("width", "45.6%")
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Saves the current item list as one issue or receipt document. It adds a new document or
    ''' edits the one named in hidDocNo.
    ''' </summary>
    Protected Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Text still in the footer item box is committed first by calling the AddRow handler
            ' with imgAdd's command. If that entry fails the AddRow checks, a warning is shown,
            ' the list stays unchanged, and the save goes on with the rows already listed.
            If CType(rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtITEMS"), TextBox).Text <> "" Then
                Dim imgobj As ImageButton
                imgobj = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("imgAdd")
                Dim cmdeve As New CommandEventArgs(imgobj.CommandName, imgobj.CommandArgument)
                Dim cmdevent As New RepeaterCommandEventArgs(rptItemSelection.Controls(rptItemSelection.Controls.Count - 1), imgobj, cmdeve)
                rptItemSelection_ItemCommand(imgobj, cmdevent)
            End If
            ' The validator returns True when the form is invalid and has already shown the
            ' warning for its first failed check.
            Dim Invalid As Boolean = validateIssueReceipt()
            'Invalid = True stops saving
            If Invalid = True Then Exit Sub
            Dim IssueReceiptDto As New LLissueReceiptDto
            Dim itemList As New List(Of LLissueReceiptITEMdto)
            Dim bll As New LaundryBLL
            Dim Result As Object
            Dim RefDate As Date
            ' If the date text is empty, RefDate keeps the default Date value.
            If txtDate.Value <> "" Then
                If Not _genFun.ConvertToDate(txtDate.Value, RefDate, "dd/MM/yyyy") Then
                    Throw New Exception("Invalid Transaction Date")
                End If
            End If
            IssueReceiptDto.ReferenceDate = RefDate

            If txtRemarks.Value = "" Then
                IssueReceiptDto.Remarks = String.Empty
            Else
                ' Single quotes in the header remarks are doubled, while item remarks below have
                ' them removed.
                IssueReceiptDto.Remarks = txtRemarks.Value.Replace("'", "''")
            End If
            IssueReceiptDto.UserCode = Session("UserCode")
            IssueReceiptDto.MhCode = Session("HoCode")
            IssueReceiptDto.IsDeptOrOutlet = ddlOuSel.SelectedValue
            ' The same hidden code goes to DepartmentCode when the selector is "D", and to
            ' OutletCode for any other selection.
            If ddlOuSel.SelectedValue = "D" Then
                IssueReceiptDto.DepartmentCode = txtDNSHideList.Value
            Else
                IssueReceiptDto.OutletCode = txtDNSHideList.Value
            End If
            Dim ch As System.Web.UI.WebControls.Repeater
            ch = rptItemSelection
            ' One item DTO is built per rendered row, taken from its hidden fields. The quantity
            ' goes to IssuedQty for issues and to ReceivedQty for receipts, and the other one is
            ' set to zero.
            For i As Integer = 0 To rptItemSelection.Items.Count - 1
                Dim IssueReceiptITEMDto As New LLissueReceiptITEMdto
                IssueReceiptITEMDto.ItemSerialNo = IssueReceiptDto.SerialNo
                IssueReceiptITEMDto.ItemListOrderSerial = CType(ch.Items(i).FindControl("hidSLno"), HtmlControls.HtmlInputHidden).Value
                IssueReceiptITEMDto.ItemCode = CType(ch.Items(i).FindControl("hidItemCode"), HtmlControls.HtmlInputHidden).Value
                If ddlType.SelectedValue = "I" Then
                    IssueReceiptITEMDto.IssuedQty = CType(ch.Items(i).FindControl("hidIssuedQuantity"), HtmlControls.HtmlInputHidden).Value
                    IssueReceiptITEMDto.ReceivedQty = 0
                    ' The header type and housekeeping employee are set inside the loop, so they
                    ' are filled in only when at least one item exists. Issues carry an empty
                    ' employee code.
                    IssueReceiptDto.TransType = "I"c
                    IssueReceiptDto.HKemployee = ""
                Else
                    IssueReceiptITEMDto.IssuedQty = 0
                    IssueReceiptITEMDto.ReceivedQty = CType(ch.Items(i).FindControl("hidIssuedQuantity"), HtmlControls.HtmlInputHidden).Value
                    IssueReceiptDto.TransType = "R"c
                    IssueReceiptDto.HKemployee = txtHKemployeeHideList.Value
                End If
                IssueReceiptITEMDto.ItemRemarks = CType(ch.Items(i).FindControl("hidRemarks"), HtmlControls.HtmlInputHidden).Value.Replace("'", "")
                IssueReceiptITEMDto.DamageMark = CType(ch.Items(i).FindControl("hidDamage"), HtmlControls.HtmlInputHidden).Value
                IssueReceiptITEMDto.MhCode = Session("HoCode")
                itemList.Add(IssueReceiptITEMDto)
            Next
            ch = Nothing
            IssueReceiptDto.ItemList = itemList
            If rptItemSelection.Items.Count > 0 Then
                ' The save button is disabled on the client while this request completes.
                RunScript("$('#cmdSave').attr('disabled', 'disabled');", False)

                ' When a document number is held, the existing document is updated. Otherwise a
                ' new one is added, and the number returned on success is stored both on the
                ' server and in the client field.
                If hidDocNo.Value.Length > 0 Then
                    IssueReceiptDto.SerialNo = hidDocNo.Value
                    Result = bll.SaveLLissueReceipt(IssueReceiptDto, "goForEdit")
                Else
                    Result = bll.SaveLLissueReceipt(IssueReceiptDto, "goForAdd")
                    If TypeOf (Result) Is Integer Then
                        hidDocNo.Value = Result.ToString()
                        RunScript("$('#hidDocNo').val('" & System.Web.HttpUtility.JavaScriptStringEncode(Result.ToString()) & "');")
                    End If
                End If
            Else
                Result = False
                RunScript("ShowError('Warning','No Data to Save.');", False)
            End If


            ' An Integer result means the save succeeded and the form and the document number
            ' are reset, so the next save adds a new document. A Boolean result, including the
            ' False set for an empty list, shows the failure message. Any other returned type
            ' shows no message at all.
            If TypeOf (Result) Is Integer Then
                clear()
                RunScript("ShowError('Info','Data Saved Successfully');", False)
                RunScript("forFocusingCursor();", True)
                hidDocNo.Value = ""
                RunScript("$('#hidDocNo').val('');", False)
                ddlType.Enabled = True
                ddlOuSel.Enabled = True
            ElseIf TypeOf (Result) Is Boolean Then
                RunScript("ShowError('Warning','Sorry, Unable to save...Something went wrong ');", False)
                RunScript("$('#cmdSave').removeAttr('disabled');", False)
            End If
        Catch ex As Exception
            RunScript("ShowError('Error','" & System.Web.HttpUtility.JavaScriptStringEncode(ex.Message) & "');", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        Finally
            ' The Finally block registers the enable script on every outcome, including
            ' exceptions, so the button is not left disabled.
            RunScript("$('#cmdSave').removeAttr('disabled');", False)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True (invalid) at the first failed check after showing its warning and focusing the
    ''' field: date, then department or nursing station, then at least one item, then the employee
    ''' for receipts. If an exception is caught, the function returns without a value, which means
    ''' False.
    ''' </summary>
    Function validateIssueReceipt() As Boolean
        Try
            Dim Invalid As Boolean = False
            If txtDate.Value = "" Then
                RunScript("ShowError('Warning','Issue/Receipt Date cannot be blank');", False)
                txtDate.Focus()
                Invalid = True
                Return Invalid
            End If
            If txtDNS.Value = "" Then
                RunScript("ShowError('Warning','Department/Nursing Station cannot be blank');", False)
                txtDNS.Focus()
                Invalid = True
                Return Invalid
            End If

            If rptItemSelection.Items.Count <= 0 Then
                RunScript("ShowError('Warning','Cannot be proceed since items not included');", False)
                RunScript("$('#rptItemSelection_txtITEMS').focus();$('#rptItemSelection_txtITEMS').click();", True)
                Invalid = True
                Return Invalid
            End If
            ' The "Taken by" employee is required only for receipts, matching the field being
            ' enabled only for that type.
            If ddlType.SelectedValue = "R" Then
                If Len(txtHKemployee.Value) <= 0 Then
                    RunScript("ShowError('Warning','Taken by cannot be blank');", False)
                    txtHKemployee.Focus()
                    Invalid = True
                    Return Invalid
                End If
            End If
            Return Invalid
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Function
    ''' <summary>
    ''' Shows the footer tools and the item repeater. It does not hide the search panels; Page_Load
    ''' and btnClose_ServerClick do that.
    ''' </summary>
    Public Sub DataEntryVisible()
        Try
            divFooterTools.Visible = True
            divRepeater.Visible = True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Switches to the search view: it hides the entry header, the item area and the footer tools,
    ''' shows the search panels, and hides elements with the issue class on the client.
    ''' </summary>
    Public Sub SearchVisible()
        Try
            divFooterTools.Visible = False
            Search.Visible = True
            Tblissueheader.Visible = False
            divItemSelection.Visible = False
            Searchcontent.Visible = True
            RunScript("$('.issue').hide();", False)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the search view and fills the grid, then calls the client SetSearchDatatable function
    ''' on the rendered result.
    ''' </summary>
    Protected Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            SearchVisible()
            fillGrid()
            RunScript("SetSearchDatatable();", False)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Disables the header inputs on the client and records the locked state in the session.
    ''' rptItemSelection_ItemCommand reads that state to lock them again on later postbacks.
    ''' </summary>
    Public Sub setBaseControlsDisabled()
        Try
            RunScript("$('#txtDate').attr('disabled', 'disabled');", False)
            RunScript("$('#RDBdepartment').attr('disabled', 'disabled');", False)
            RunScript("$('#RDBns').attr('disabled', 'disabled');", False)
            RunScript("$('#txtDNS').attr('disabled', 'disabled');", False)
            Session("statusBaseControl") = "disabled"
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' The opposite of setBaseControlsDisabled. Clearing the session flag stops the automatic
    ''' re-lock.
    ''' </summary>
    Public Sub setBaseControlsEnabled()
        Try
            RunScript("$('#txtDate').removeAttr('disabled');", False)
            RunScript("$('#RDBdepartment').removeAttr('disabled');", False)
            RunScript("$('#RDBns').removeAttr('disabled');", False)
            RunScript("$('#txtDNS').removeAttr('disabled');", False)
            Session("statusBaseControl") = ""
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Loads a document's header and detail rows for display by document number. Val reads the
    ''' leading number in the text, so text that does not start with a number gives 0. With 0, the
    ''' header is skipped and the empty detail table created above is bound.
    ''' </summary>
    Public Sub ListGridViewforSearch(ByVal DocNumSearch As String)
        Try

            Dim bll As New LaundryBLL()
            Dim dt As New DataTable
            Dim dtDtls As New DataTable
            If Val(DocNumSearch) > 0 Then
                dt = bll.GetHeaderSearchResult(CInt(Val(DocNumSearch)), "")
                dtDtls = bll.GetDtlsSearchResult(CInt(Val(DocNumSearch)), "", Date.MinValue, Date.MinValue)
                If Not IsNothing(dt) Then
                    txtDate.Value = Format(dt.Rows(0)("IRD_REFDATE"), "dd/MM/yyyy")
                    ' Type "D" takes the department description and code. Any other type takes the
                    ' nursing station description and code.
                    If dt.Rows(0)("IRC_TYPE") = "D" Then
                        txtDNS.Value = dt.Rows(0)("DPC_DESC")
                        txtDNSActiveList.Value = dt.Rows(0)("DPC_DESC")
                        txtDNSHideList.Value = dt.Rows(0)("IRC_DP_CODE")
                    Else
                        txtDNS.Value = dt.Rows(0)("NSC_DESC")
                        txtDNSActiveList.Value = dt.Rows(0)("NSC_DESC")
                        txtDNSHideList.Value = dt.Rows(0)("IRC_NS_CODE")
                    End If
                    If Not IsDBNull(dt.Rows(0)("IRC_REMARKS")) Then
                        txtRemarks.Value = dt.Rows(0)("IRC_REMARKS")
                    End If
                    ' A displayed document's header is locked so that only its items can be
                    ' changed.
                    setBaseControlsDisabled()
                End If
            End If
            If Not IsNothing(dtDtls) Then
                rptItemSelection.DataSource = dtDtls
                rptItemSelection.DataBind()
            End If
            DataEntryVisible()
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the search list for the date range and an optional department or nursing station name.
    ''' A category chosen in hdnOutlet then filters the rows in memory, and the matching summary tab
    ''' is highlighted.
    ''' </summary>
    Public Sub fillGrid(Optional ByVal numLength As Integer = 5)
        Try


            Dim FromDate As Date
            ' An empty date box leaves that date at the default Date value. Text that does not
            ' parse as dd/MM/yyyy throws, and the Catch below shows it as an error.
            If txtFRMdate.Value <> "" Then
                If Not _genFun.ConvertToDate(txtFRMdate.Value, FromDate, "dd/MM/yyyy") Then
                    Throw New Exception("Invalid Transaction Date")
                End If
            End If
            Dim ToDate As Date
            If txtTOdate.Value <> "" Then
                If Not _genFun.ConvertToDate(txtTOdate.Value, ToDate, "dd/MM/yyyy") Then
                    Throw New Exception("Invalid Transaction Date")
                End If
            End If
            ' Search text sends the name with "D" (department) or "N" (anything else). With no
            ' text both filters stay empty.
            If Not txtDNSSearch.Value = "" Then
                If cmbOutlet.SelectedValue = "D" Then
                    deptns = "D"
                    NAMEdeptns = txtDNSSearch.Value
                Else
                    deptns = "N"
                    NAMEdeptns = txtDNSSearch.Value
                End If
            End If
            _dt = _LaundryBLL.GetSearchGrid(FromDate, ToDate, deptns, NAMEdeptns, 0)
            Dim strExp As New System.Text.StringBuilder
            ' The category filter applies only when hdnOutlet is not "A" and no search text is
            ' given. For example, "N" keeps rows whose IRCTYPE is 'NURSING STATION' and highlights
            ' the nursing station tab. Other values add no filter and no highlight.
            If Not hdnOutlet.Value = "A" And txtDNSSearch.Value = "" Then
                If hdnOutlet.Value = "D" Then
                    If strExp.Length > 0 Then
                        strExp.Append(" and IRCTYPE='DEPARTMENT'")
                    Else
                        strExp.Append(" IRCTYPE='DEPARTMENT'")
                    End If
                    _genFun.RunScript(Me, "$('.deptSub').addClass('SummaryActive');", True)

                ElseIf hdnOutlet.Value = "N" Then
                    If strExp.Length > 0 Then
                        strExp.Append(" and IRCTYPE='NURSING STATION'")
                    Else
                        strExp.Append(" IRCTYPE='NURSING STATION'")
                    End If
                    _genFun.RunScript(Me, "$('.nsSub').addClass('SummaryActive');", True)

                ElseIf hdnOutlet.Value = "T" Then
                    If strExp.Length > 0 Then
                        strExp.Append(" and IRCTYPE='THEATRE'")
                    Else
                        strExp.Append(" IRCTYPE='THEATRE'")
                    End If
                    _genFun.RunScript(Me, "$('.ttSub').addClass('SummaryActive');", True)

                ElseIf hdnOutlet.Value = "O" Then
                    If strExp.Length > 0 Then
                        strExp.Append(" and IRCTYPE='OTHER OUTLETS'")
                    Else
                        strExp.Append(" IRCTYPE='OTHER OUTLETS'")
                    End If
                    _genFun.RunScript(Me, "$('.otSub').addClass('SummaryActive');", True)

                End If
            Else
                ' All categories, or a name search, highlight the total tab.
                _genFun.RunScript(Me, "$('.tot').addClass('SummaryActive');", True)
            End If

            If IsNothing(_dt) Then
                rptIssueList.DataSource = ""
                rptIssueList.DataBind()
            Else
                If (_dt.Rows.Count > 0) Then
                    ' An empty filter string makes DataTable.Select return every row, so the full
                    ' result is shown when no category filter was built.
                    rptIssueList.DataSource = _dt.Select(strExp.ToString)
                    rptIssueList.DataBind()

                    divRpt.Visible = True
                Else
                    ' An empty string as the data source binds no items, which clears the list.
                    rptIssueList.DataSource = ""
                    rptIssueList.DataBind()
                End If
            End If
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','" & System.Web.HttpUtility.JavaScriptStringEncode(ex.Message) & "');", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Clears, focuses and clicks the department or nursing station input on the client, which
    ''' reopens its lookup for a new choice.
    ''' </summary>
    Public Sub inittxtDNS()
        Try
            RunScript("$(txtDNS).val('');", False)
            RunScript("$(txtDNS).focus();", False)
            RunScript("$(txtDNS).click();", False)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Does the same as inittxtDNS for the search box.
    ''' </summary>
    Public Sub inittxtDNSsearch()
        Try
            RunScript("$(txtDNSSearch).val('');", False)
            RunScript("$(txtDNSSearch).focus();", False)
            RunScript("$(txtDNSSearch).click();", False)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Empties the item list and binds the empty schema so the footer input row still renders, then
    ''' returns focus to the department/outlet selector.
    ''' </summary>
    Protected Sub btnClr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClr.ServerClick
        Try
            If rptItemSelection.Items.Count > 0 Then
                rptItemSelection.DataSource = Nothing
                rptItemSelection.DataBind()
                FillRepeater()
                ddlOuSel.Focus()
            Else
                ddlOuSel.Focus()
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Registers a script for each header, footer and data row that hides the damage column for
    ''' issues and shows it for receipts. Because each script has a unique key, this runs once per
    ''' bound row.
    ''' </summary>
    Protected Sub rptItemSelection_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptItemSelection.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If ddlType.SelectedValue = "I" Then
                RunScript(" $('.DamageClass').hide();", True)
            Else
                RunScript(" $('.DamageClass').show();", True)
            End If
        End If
        If e.Item.ItemType = ListItemType.Header Or e.Item.ItemType = ListItemType.Footer Then
            If ddlType.SelectedValue = "I" Then
                RunScript(" $('.DamageClass').hide();", True)
            Else
                RunScript(" $('.DamageClass').show();", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' These search handlers run after Page_Load has reset the entry view, so calling SearchVisible
    ''' here keeps the search view on screen.
    ''' </summary>
    Protected Sub btnSearchDate_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchDate.ServerClick
        fillGrid()
        SearchVisible()
    End Sub
    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        fillGrid()
        SearchVisible()
    End Sub
    ''' <summary>
    ''' Clearing the search text removes the name filter, so fillGrid lists the date range filtered
    ''' only by the hdnOutlet category.
    ''' </summary>
    Protected Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtDNSSearch.Value = ""
        fillGrid()
        SearchVisible()
    End Sub
    ''' <summary>
    ''' Returns from the search view to the entry view. It mirrors SearchVisible and shows the issue
    ''' elements again on the client.
    ''' </summary>
    Protected Sub btnClose_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.ServerClick
        divFooterTools.Visible = True
        Search.Visible = False
        Tblissueheader.Visible = True
        divItemSelection.Visible = True
        Searchcontent.Visible = False
        RunScript("$('.issue').show();", False)
    End Sub
End Class
