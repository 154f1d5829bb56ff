Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' The laundry's issues to departments and outlets and their returns, with the laundry stock.
    ''' </summary>
    Public Class LaundryBLL

        ''' <summary>
        ''' A document's name: the department's, or for any other type the outlet's.
        ''' </summary>
        Private Const OutletNameSql As String = "COALESCE(d.dpc_desc, o.ouc_desc)"
        Private Const DocumentJoinsSql As String =
            " LEFT JOIN dp_department d ON d.dp_code = h.irc_dp_code" &
            " LEFT JOIN ou_outlet o ON o.ou_code = h.irc_ns_code" &
            " LEFT JOIN em_employee e ON e.em_code = h.irc_em_code"

        ''' <summary>
        ''' How many days back the search range starts by default; 0 when the hospital has none set.
        ''' </summary>
        Public Function GetLaundryQueryBackdays(ByVal HoCode As String) As Integer
            Dim dt As DataTable = FillTable("SELECT COALESCE(ho_laundry_backdays, 0) FROM ho_hospital WHERE ho_code = @ho", "ho", HoCode)
            Return If(dt.Rows.Count > 0, CInt(dt.Rows(0)(0)), 0)
        End Function

        ''' <summary>
        ''' How many times the outlet is mapped to laundry, under any type.
        ''' </summary>
        Public Function ConfirmOutletMapped(ByVal HoCode As String, ByVal OutletCode As String) As Integer
            Return CInt(FillTable("SELECT count(*) FROM ll_outlet_map WHERE lom_ho_code = @ho AND lom_code = @code", "ho", HoCode, "code", OutletCode).Rows(0)(0))
        End Function

        ''' <summary>
        ''' The departments and outlets mapped to laundry: DOC_TYPE (D, N, T or O), OU_CODE, DEPNAME.
        ''' </summary>
        Public Function GetSavedOutlets(ByVal HoCode As String) As DataTable
            Return FillTable("SELECT m.lom_doc_type AS ""DOC_TYPE"", m.lom_code AS ""OU_CODE"", " & OutletNameSql & " AS ""DEPNAME"" " &
                             "FROM ll_outlet_map m LEFT JOIN dp_department d ON m.lom_doc_type = 'D' AND d.dp_code = m.lom_code " &
                             "LEFT JOIN ou_outlet o ON m.lom_doc_type <> 'D' AND o.ou_code = m.lom_code " &
                             "WHERE m.lom_ho_code = @ho ORDER BY 3", "ho", HoCode)
        End Function

        ''' <summary>
        ''' The house-keeping department's employees: EM_CODE, EMC_NAME.
        ''' </summary>
        Public Function GetHKEmployees(ByVal HoCode As String) As DataTable
            Return FillTable("SELECT e.em_code AS ""EM_CODE"", e.emc_name AS ""EMC_NAME"" FROM em_employee e " &
                             "JOIN ho_hospital h ON h.ho_code = e.em_ho_code AND h.ho_hk_dp_code = e.em_dp_code " &
                             "WHERE e.em_ho_code = @ho ORDER BY 2", "ho", HoCode)
        End Function

        ''' <summary>
        ''' The laundry items with their stock: ITEM_CODE, ITEM_NAME, LLN_STOCK.
        ''' </summary>
        Public Function GetLaundryItems(ByVal HoCode As String) As DataTable
            Return FillTable("SELECT itm_code AS ""ITEM_CODE"", itmc_name AS ""ITEM_NAME"", lln_stock AS ""LLN_STOCK"" " &
                             "FROM ll_item WHERE itm_ho_code = @ho ORDER BY 2", "ho", HoCode)
        End Function

        ''' <summary>
        ''' For an issue (I), the item's laundry stock in LLN_STOCK, no row for an unknown item. For a
        ''' return, what is out of that item with that department or outlet in STOCKQTY, DBNull when
        ''' it never went there.
        ''' </summary>
        Public Function GetItemStockForIssueAndReceipt(ByVal HoCode As String, ByVal ItemCode As String, ByVal TransType As String, ByVal DeptOrOutlet As String, ByVal Code As String) As DataTable
            If TransType = "I" Then
                Return FillTable("SELECT lln_stock AS ""LLN_STOCK"" FROM ll_item WHERE itm_ho_code = @ho AND itm_code = @item", "ho", HoCode, "item", ItemCode)
            End If
            Return FillTable("SELECT SUM(i.iri_issued_qty - i.iri_received_qty) AS ""STOCKQTY"" " &
                             "FROM ll_issue_receipt h JOIN ll_issue_receipt_item i ON i.iri_serial = h.irn_serial " &
                             "WHERE h.irc_ho_code = @ho AND i.iri_itm_code = @item AND h.irc_type = @type " &
                             "AND COALESCE(h.irc_dp_code, h.irc_ns_code) = @code",
                             "ho", HoCode, "item", ItemCode, "type", DeptOrOutlet, "code", Code)
        End Function

        ''' <summary>
        ''' Stores the document and its items in one transaction and moves the laundry stock: an issue
        ''' takes out, a return brings back; an edit replaces the items and moves the difference.
        ''' Returns the document's number, or False when anything failed and nothing was saved.
        ''' </summary>
        Public Function SaveLLissueReceipt(ByVal dto As LLissueReceiptDto, ByVal mode As String) As Object
            Try
                Using connection As NpgsqlConnection = OpenConnection(), transaction As NpgsqlTransaction = connection.BeginTransaction()
                    Dim serial As Integer
                    If mode = "goForEdit" Then
                        serial = dto.SerialNo
                        If CreateCommand(connection, transaction, "UPDATE ll_issue_receipt SET irc_remarks = @remarks, irc_em_code = NULLIF(@employee, '') WHERE irn_serial = @serial",
                                         "remarks", dto.Remarks, "employee", dto.HKemployee, "serial", serial).ExecuteNonQuery() <> 1 Then
                            Throw New InvalidOperationException("No document " & serial)
                        End If
                        CreateCommand(connection, transaction, "UPDATE ll_item t SET lln_stock = t.lln_stock - i.moved " &
                                      "FROM (SELECT iri_itm_code, SUM(iri_received_qty - iri_issued_qty) AS moved FROM ll_issue_receipt_item WHERE iri_serial = @serial GROUP BY iri_itm_code) i " &
                                      "WHERE t.itm_code = i.iri_itm_code", "serial", serial).ExecuteNonQuery()
                        CreateCommand(connection, transaction, "DELETE FROM ll_issue_receipt_item WHERE iri_serial = @serial", "serial", serial).ExecuteNonQuery()
                    Else
                        serial = CInt(CreateCommand(connection, transaction,
                            "INSERT INTO ll_issue_receipt (irc_ho_code, irc_transtype, irc_type, irc_dp_code, irc_ns_code, ird_refdate, irc_remarks, irc_em_code, irc_user_code) " &
                            "VALUES (@ho, @transtype, @type, @dept, @outlet, @refdate, @remarks, NULLIF(@employee, ''), @user) RETURNING irn_serial",
                            "ho", dto.MhCode, "transtype", CStr(dto.TransType), "type", dto.IsDeptOrOutlet, "dept", dto.DepartmentCode, "outlet", dto.OutletCode,
                            "refdate", dto.ReferenceDate, "remarks", dto.Remarks, "employee", dto.HKemployee, "user", dto.UserCode).ExecuteScalar())
                    End If
                    For Each item As LLissueReceiptITEMdto In dto.ItemList
                        CreateCommand(connection, transaction, "INSERT INTO ll_issue_receipt_item VALUES (@serial, @order, @item, @issued, @received, @remarks, @damage)",
                                      "serial", serial, "order", item.ItemListOrderSerial, "item", item.ItemCode, "issued", item.IssuedQty,
                                      "received", item.ReceivedQty, "remarks", item.ItemRemarks, "damage", item.DamageMark).ExecuteNonQuery()
                        CreateCommand(connection, transaction, "UPDATE ll_item SET lln_stock = lln_stock + @received - @issued WHERE itm_code = @item",
                                      "item", item.ItemCode, "issued", item.IssuedQty, "received", item.ReceivedQty).ExecuteNonQuery()
                    Next
                    transaction.Commit()
                    Return serial
                End Using
            Catch ex As Exception
                Call New GenFunction().AddToLogFile("Method : SaveLLissueReceipt , Exception: " & ex.Message, ex, "", "")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' One row a document whose reference date is in the range, with the columns of the search
        ''' list. DeptOrOutlet D filters departments by name, N the outlets; DocNo 0 takes any.
        ''' </summary>
        Public Function GetSearchGrid(ByVal FromDate As Date, ByVal ToDate As Date, ByVal DeptOrOutlet As String, ByVal Name As String, ByVal DocNo As Integer) As DataTable
            Return FillTable("SELECT CASE h.irc_type WHEN 'D' THEN 'DEPARTMENT' WHEN 'N' THEN 'NURSING STATION' WHEN 'T' THEN 'THEATRE' ELSE 'OTHER OUTLETS' END AS ""IRCTYPE"", " &
                             OutletNameSql & " AS ""IRCtypeName"", h.irc_transtype AS ""TRANSTYPE"", e.emc_name AS ""EMC_NAME"", " &
                             "SUM(i.iri_issued_qty) AS ""TotalIssuedItems"", SUM(i.iri_received_qty) AS ""TotalReceivedItems"", " &
                             "h.ird_refdate AS ""ReferenceDate"", h.ird_entrydate AS ""EntryDate"", h.irn_serial AS ""DocNo"" " &
                             "FROM ll_issue_receipt h" & DocumentJoinsSql & " LEFT JOIN ll_issue_receipt_item i ON i.iri_serial = h.irn_serial " &
                             "WHERE h.ird_refdate BETWEEN @from AND @to AND (@docno = 0 OR h.irn_serial = @docno) " &
                             "AND (@deptoroutlet = '' OR (h.irc_type = 'D') = (@deptoroutlet = 'D') AND " & OutletNameSql & " ILIKE '%' || @name || '%') " &
                             "GROUP BY h.irn_serial, d.dpc_desc, o.ouc_desc, e.emc_name ORDER BY h.irn_serial DESC",
                             "from", FromDate, "to", ToDate, "docno", DocNo, "deptoroutlet", DeptOrOutlet, "name", Name)
        End Function

        ''' <summary>
        ''' A document's header: IRD_REFDATE, IRC_TYPE, DPC_DESC and IRC_DP_CODE or NSC_DESC and
        ''' IRC_NS_CODE, IRC_REMARKS.
        ''' </summary>
        Public Function GetHeaderSearchResult(ByVal DocNo As Integer, ByVal HoCode As String) As DataTable
            Return FillTable("SELECT h.ird_refdate AS ""IRD_REFDATE"", h.irc_type AS ""IRC_TYPE"", d.dpc_desc AS ""DPC_DESC"", h.irc_dp_code AS ""IRC_DP_CODE"", " &
                             "o.ouc_desc AS ""NSC_DESC"", h.irc_ns_code AS ""IRC_NS_CODE"", h.irc_remarks AS ""IRC_REMARKS"" " &
                             "FROM ll_issue_receipt h" & DocumentJoinsSql & " WHERE h.irn_serial = @docno AND (@ho = '' OR h.irc_ho_code = @ho)",
                             "docno", DocNo, "ho", HoCode)
        End Function

        ''' <summary>
        ''' A document's items, when its reference date is in the range (Date.MinValue for none).
        ''' </summary>
        Public Function GetDtlsSearchResult(ByVal DocNo As Integer, ByVal HoCode As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
            Return GetDocumentItems(HoCode, DocNo, FromDate, If(ToDate = Date.MinValue, New Date(9999, 12, 31), ToDate))
        End Function

        ''' <summary>
        ''' A document's items, each row carrying the document's header too.
        ''' </summary>
        Public Function GetIssueAndRecieptBySlNo(ByVal HoCode As String, ByVal DocNo As Integer) As DataTable
            Return GetDocumentItems(HoCode, DocNo, Date.MinValue, New Date(9999, 12, 31))
        End Function

        Private Function GetDocumentItems(ByVal HoCode As String, ByVal DocNo As Integer, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
            Return FillTable("SELECT i.iri_order AS ""SLno"", i.iri_itm_code AS ""ItemCode"", t.itmc_name AS ""ItemName"", t.lln_stock AS ""STOCK"", " &
                             "CASE h.irc_transtype WHEN 'I' THEN i.iri_issued_qty ELSE i.iri_received_qty END AS ""Quantity"", " &
                             "i.iri_remarks AS ""Remarks"", i.iri_damage AS ""Damage"", " &
                             "to_char(h.ird_refdate, 'DD/MM/YYYY') AS ""IRD_REFDATE"", h.irc_type AS ""IRC_TYPE"", " & OutletNameSql & " AS ""OUTLETNAME"", " &
                             "COALESCE(h.irc_dp_code, h.irc_ns_code) AS ""OUTLETCODE"", h.irc_remarks AS ""IRC_REMARKS"", h.irn_serial AS ""IRN_SERIAL"", " &
                             "h.irc_transtype AS ""IRC_TRANSTYPE"", h.irc_em_code AS ""EM_CODE"", e.emc_name AS ""EMC_NAME"" " &
                             "FROM ll_issue_receipt h" & DocumentJoinsSql & " JOIN ll_issue_receipt_item i ON i.iri_serial = h.irn_serial " &
                             "JOIN ll_item t ON t.itm_code = i.iri_itm_code " &
                             "WHERE h.irn_serial = @docno AND (@ho = '' OR h.irc_ho_code = @ho) AND h.ird_refdate BETWEEN @from AND @to ORDER BY i.iri_order",
                             "docno", DocNo, "ho", HoCode, "from", FromDate, "to", ToDate)
        End Function

    End Class

End Namespace
