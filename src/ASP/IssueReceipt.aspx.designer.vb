Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Public Class laundry_issuereceipt_aspx
        Inherits IssueReceipt
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Laundry/IssueReceipt.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/Laundry/IssueReceipt.aspx"
                dependencies(1) = "~/Laundry/IssueReceipt.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Laundry Issue/Receipts"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("rel", "shortcut icon")
            ctrl.Href = "../Img/favicon.ico"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            Dim accessor As IAttributeAccessor = ctrl
            ctrl.Href = "../css/EMRStyle.css"
            accessor.SetAttribute("rel", "stylesheet")
            accessor.SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As New HtmlLink()
            Dim accessor As IAttributeAccessor = ctrl
            ctrl.Href = "../css/NSStyle.css"
            accessor.SetAttribute("rel", "stylesheet")
            accessor.SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As New HtmlLink()
            Dim accessor As IAttributeAccessor = ctrl
            ctrl.Href = "../css/LaundryStyle.css"
            accessor.SetAttribute("rel", "stylesheet")
            accessor.SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As New HtmlLink()
            Dim accessor As IAttributeAccessor = ctrl
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            accessor.SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(title)
            parser.AddParsedSubObject(__BuildControl__control4())
            parser.AddParsedSubObject(__BuildControl__control5())
            parser.AddParsedSubObject(__BuildControl__control6())
            parser.AddParsedSubObject(__BuildControl__control7())
            parser.AddParsedSubObject(__BuildControl__control8())
            ctrl.SetRenderMethodDelegate(AddressOf __Render__control2)
            Return ctrl
        End Function

        Private Sub __Render__control2(writer As HtmlTextWriter, parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(writer)
            parameterContainer.Controls(1).RenderControl(writer)
            parameterContainer.Controls(2).RenderControl(writer)
            parameterContainer.Controls(3).RenderControl(writer)
            parameterContainer.Controls(4).RenderControl(writer)
            parameterContainer.Controls(5).RenderControl(writer)
            Me.WriteUTF8ResourceString(writer, 0, 1549, True)
            writer.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Module")))
            Me.WriteUTF8ResourceString(writer, 1549, 24914, True)
            writer.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Module")))
            Me.WriteUTF8ResourceString(writer, 26463, 12441, True)
            writer.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Module")))
            Me.WriteUTF8ResourceString(writer, 38904, 842, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManger1() As ScriptManager
            Dim ctrl As New ScriptManager()
            ScriptManger1 = ctrl
            ctrl.ID = "ScriptManger1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(20) & "<div class=""divLoadStatus"">" & vbCrLf & Space(24) & "Processing.. Please Wait...</div>" & vbCrLf & Space(16)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgess1() As UpdateProgress
            Dim ctrl As New UpdateProgress()
            UpdateProgess1 = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control9)
            ctrl.ID = "UpdateProgess1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 11%")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48) & "Reference Date" & vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtDate = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "text")
            accessor.SetAttribute("style", "width: 100px")
            accessor.SetAttribute("class", "Mandatory")
            accessor.SetAttribute("autocomplete", "off")
            ctrl.ID = "txtDate"
            accessor.SetAttribute("onclick", "javascript:NewCal('txtDate','ddmmyyyy')")
            accessor.SetAttribute("autofocus", "")
            ctrl.Value = ""
            accessor.SetAttribute("readonly", "")
            accessor.SetAttribute("placeholder", "Date of Transaction")
            accessor.SetAttribute("tabindex", "1")
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 2%")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtDate())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 1%")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48) & "Type" & vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ListItem
            Dim ctrl As New ListItem()
            ctrl.Value = "I"
            ctrl.Text = "Issue"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As ListItem
            Dim ctrl As New ListItem()
            ctrl.Value = "R"
            ctrl.Text = "Return"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(items As ListItemCollection)
            items.Add(__BuildControl__control19())
            items.Add(__BuildControl__control20())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlType() As DropDownList
            Dim ctrl As New DropDownList()
            ddlType = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlType"
            ctrl.TabIndex = 2
            __BuildControl__control18(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 32%")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControlddlType())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblIssueOrRetun() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            lblIssueOrRetun = ctrl
            ctrl.ID = "lblIssueOrRetun"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 99%")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 9.35%")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControllblIssueOrRetun())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As ListItem
            Dim ctrl As New ListItem()
            ctrl.Value = "D"
            ctrl.Text = "Department"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As ListItem
            Dim ctrl As New ListItem()
            ctrl.Value = "N"
            ctrl.Text = "Nursing Station"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As ListItem
            Dim ctrl As New ListItem()
            ctrl.Value = "T"
            ctrl.Text = "Theatre"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As ListItem
            Dim ctrl As New ListItem()
            ctrl.Value = "O"
            ctrl.Text = "Other Outlets"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(items As ListItemCollection)
            items.Add(__BuildControl__control24())
            items.Add(__BuildControl__control25())
            items.Add(__BuildControl__control26())
            items.Add(__BuildControl__control27())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlOuSel() As DropDownList
            Dim ctrl As New DropDownList()
            ddlOuSel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlOuSel"
            ctrl.TabIndex = 3
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "width: 99%")
            __BuildControl__control23(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 10%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControlddlOuSel())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDNS() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtDNS = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "text")
            accessor.SetAttribute("class", "Mandatory")
            ctrl.ID = "txtDNS"
            accessor.SetAttribute("autocomplete", "off")
            accessor.SetAttribute("spellcheck", "false")
            accessor.SetAttribute("style", "min-width: 93%")
            ctrl.MaxLength = 100
            accessor.SetAttribute("tabindex", "4")
            ctrl.Value = ""
            accessor.SetAttribute("placeholder", "Department/Outlet Name")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtHKemployeeActiveList() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            txtHKemployeeActiveList = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "txtHKemployeeActiveList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtHKemployeeHideList() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            txtHKemployeeHideList = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "txtHKemployeeHideList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtDNS())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtHKemployeeActiveList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtHKemployeeHideList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(cells As HtmlTableCellCollection)
            cells.Add(__BuildControl__control14())
            cells.Add(__BuildControl__control15())
            cells.Add(__BuildControl__control16())
            cells.Add(__BuildControl__control17())
            cells.Add(__BuildControl__control21())
            cells.Add(__BuildControl__control22())
            cells.Add(__BuildControl__control28())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlTableRow
            Dim ctrl As New HtmlTableRow()
            __BuildControl__control13(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48) & "Remarks" & vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRemarks() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtRemarks = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "text")
            ctrl.ID = "txtRemarks"
            accessor.SetAttribute("tabindex", "5")
            accessor.SetAttribute("autocomplete", "off")
            accessor.SetAttribute("spellcheck", "false")
            accessor.SetAttribute("style", "width: 99%; height: 30px;")
            ctrl.MaxLength = 100
            ctrl.Value = ""
            accessor.SetAttribute("placeholder", "Remarks")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            ctrl.ColSpan = 3
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 50%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtRemarks())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48) & "Taken By" & vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtHKemployee() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtHKemployee = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "text")
            accessor.SetAttribute("class", "")
            ctrl.ID = "txtHKemployee"
            accessor.SetAttribute("autocomplete", "off")
            accessor.SetAttribute("spellcheck", "false")
            accessor.SetAttribute("style", "width: 96%;")
            accessor.SetAttribute("tabindex", "6")
            ctrl.Value = ""
            accessor.SetAttribute("placeholder", "Employee(Dept : House Keeping)")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDNSActiveList() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            txtDNSActiveList = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "txtDNSActiveList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDNSHideList() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            txtDNSHideList = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "txtDNSHideList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            ctrl.ColSpan = 2
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 26%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtHKemployee())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtDNSActiveList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtDNSHideList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(cells As HtmlTableCellCollection)
            cells.Add(__BuildControl__control31())
            cells.Add(__BuildControl__control32())
            cells.Add(__BuildControl__control33())
            cells.Add(__BuildControl__control34())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlTableRow
            Dim ctrl As New HtmlTableRow()
            __BuildControl__control30(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(rows As HtmlTableRowCollection)
            rows.Add(__BuildControl__control12())
            rows.Add(__BuildControl__control29())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTblissueheader() As HtmlTable
            Dim ctrl As New HtmlTable()
            Tblissueheader = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 100%; height: 100%;")
            ctrl.ID = "Tblissueheader"
            __BuildControl__control11(ctrl.Rows)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnCounterChange() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            btnCounterChange = ctrl
            ctrl.ID = "btnCounterChange"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFRMdate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtFRMdate = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "text")
            ctrl.ID = "txtFRMdate"
            ctrl.Name = "txtFRMdate"
            accessor.SetAttribute("style", "width: 70px;" & vbCrLf & Space(55))
            accessor.SetAttribute("placeholder", "dd/mm/yyyy")
            accessor.SetAttribute("onclick", "javascript:NewCal('txtFRMdate','ddmmyyyy')")
            accessor.SetAttribute("tabindex", "1")
            accessor.SetAttribute("class", "")
            accessor.SetAttribute("autocomplete", "off")
            accessor.SetAttribute("readonly", "")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidFrmDate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidFrmDate = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hidFrmDate"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtTOdate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtTOdate = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "text")
            ctrl.ID = "txtTOdate"
            ctrl.Name = "txtTOdate"
            accessor.SetAttribute("style", "width: 70px;" & vbCrLf & Space(55))
            accessor.SetAttribute("placeholder", "dd/mm/yyyy")
            accessor.SetAttribute("readonly", "")
            accessor.SetAttribute("onclick", "javascript:NewCal('txtTOdate','ddmmyyyy')")
            accessor.SetAttribute("tabindex", "2")
            accessor.SetAttribute("class", "")
            accessor.SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidToDate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidToDate = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hidToDate"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearchDate() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnSearchDate = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "button")
            ctrl.ID = "btnSearchDate"
            accessor.SetAttribute("class", "NewButton")
            ctrl.Value = "Show"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivResultEtry() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            DivResultEtry = ctrl
            ctrl.ID = "DivResultEtry"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(39746, 282, True))
            parser.AddParsedSubObject(__BuildControltxtFRMdate())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(52)))
            parser.AddParsedSubObject(__BuildControlhidFrmDate())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40028, 288, True))
            parser.AddParsedSubObject(__BuildControltxtTOdate())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(52)))
            parser.AddParsedSubObject(__BuildControlhidToDate())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(52)))
            parser.AddParsedSubObject(__BuildControlbtnSearchDate())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(51) & vbCrLf & Space(48)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControlbtnCounterChange())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControlDivResultEtry())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDateSearch() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtDateSearch = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "text")
            accessor.SetAttribute("style", "margin-left: 5px;")
            ctrl.MaxLength = 30
            accessor.SetAttribute("tabindex", "17")
            ctrl.ID = "txtDateSearch"
            accessor.SetAttribute("onclick", "javascript:NewCal('txtDateSearch','ddmmyyyy')")
            accessor.SetAttribute("placeholder", "Date of Transaction")
            ctrl.Visible = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTXTdateEntrySearch() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            TXTdateEntrySearch = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "text")
            accessor.SetAttribute("style", "margin-left: 5px;")
            ctrl.MaxLength = 30
            ctrl.ID = "TXTdateEntrySearch"
            accessor.SetAttribute("tabindex", "18")
            accessor.SetAttribute("autocomplete", "off")
            accessor.SetAttribute("onclick", "javascript:NewCal('TXTdateEntrySearch','ddmmyyyy')")
            accessor.SetAttribute("placeholder", "Date of Entry")
            ctrl.Visible = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As ListItem
            Dim ctrl As New ListItem()
            ctrl.Value = "A"
            ctrl.Text = "All"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As ListItem
            Dim ctrl As New ListItem()
            ctrl.Value = "D"
            ctrl.Text = "Department"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As ListItem
            Dim ctrl As New ListItem()
            ctrl.Value = "N"
            ctrl.Text = "Nursing Station"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As ListItem
            Dim ctrl As New ListItem()
            ctrl.Value = "T"
            ctrl.Text = "Theatre"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As ListItem
            Dim ctrl As New ListItem()
            ctrl.Value = "O"
            ctrl.Text = "Other outlets"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(items As ListItemCollection)
            items.Add(__BuildControl__control41())
            items.Add(__BuildControl__control42())
            items.Add(__BuildControl__control43())
            items.Add(__BuildControl__control44())
            items.Add(__BuildControl__control45())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbOutlet() As DropDownList
            Dim ctrl As New DropDownList()
            cmbOutlet = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmbOutlet"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("class", "YesNo")
            ctrl.AutoPostBack = False
            __BuildControl__control40(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnOutlet() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnOutlet = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hdnOutlet"
            accessor.SetAttribute("default", "A")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDNSSearch() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtDNSSearch = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "margin-left: 5px;")
            ctrl.MaxLength = 30
            accessor.SetAttribute("type", "text")
            ctrl.ID = "txtDNSSearch"
            accessor.SetAttribute("tabindex", "19")
            accessor.SetAttribute("autocomplete", "off")
            accessor.SetAttribute("spellcheck", "false")
            accessor.SetAttribute("class", "")
            accessor.SetAttribute("autofocus", "autofocus")
            ctrl.Value = ""
            accessor.SetAttribute("placeholder", "Dept/N.S name")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDNSActiveListSearch() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            txtDNSActiveListSearch = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "txtDNSActiveListSearch"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDNSHideListSearch() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            txtDNSHideListSearch = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "txtDNSHideListSearch"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As Button
            Dim ctrl As New Button()
            btnSearch = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "cursor: pointer")
            ctrl.ID = "btnSearch"
            ctrl.CssClass = "NewButton"
            ctrl.TabIndex = 21
            ctrl.Text = "Search [Alt+R]"
            ctrl.AccessKey = "r"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As Button
            Dim ctrl As New Button()
            btnClear = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "cursor: pointer;")
            ctrl.ID = "btnClear"
            ctrl.CssClass = "NewButton"
            ctrl.TabIndex = 6
            accessor.SetAttribute("autocomplete", "off")
            ctrl.Text = "Clear"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClose() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnClose = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "button")
            accessor.SetAttribute("style", "cursor: pointer;")
            ctrl.ID = "btnClose"
            accessor.SetAttribute("class", "NewButton")
            accessor.SetAttribute("TabIndex", "6")
            ctrl.Value = "Close [Alt+O]"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTxtInit() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            TxtInit = ctrl
            ctrl.ID = "TxtInit"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            accessor.SetAttribute("style", "size: 10; width: 36px;")
            ctrl.Name = "TxtInit"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            ctrl.Align = "left"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 60%")
            accessor.SetAttribute("causesvalidation", "True")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtDateSearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControlTXTdateEntrySearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48) & "<label id=""Label7"">" & vbCrLf & Space(52) & "Outlet</label>" & vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControlcmbOutlet())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControlhdnOutlet())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtDNSSearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtDNSActiveListSearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControltxtDNSHideListSearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48) & vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControlbtnSearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControlbtnClear())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(53)))
            parser.AddParsedSubObject(__BuildControlbtnClose())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(51) & vbCrLf & Space(48)))
            parser.AddParsedSubObject(__BuildControlTxtInit())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control37(cells As HtmlTableCellCollection)
            cells.Add(__BuildControl__control38())
            cells.Add(__BuildControl__control39())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlTableRow
            Dim ctrl As New HtmlTableRow()
            __BuildControl__control37(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(rows As HtmlTableRowCollection)
            rows.Add(__BuildControl__control36())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSearch() As HtmlTable
            Dim ctrl As New HtmlTable()
            Search = ctrl
            ctrl.ID = "Search"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "height: 100%; width: 100%;")
            __BuildControl__control35(ctrl.Rows)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40316, 3481, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(11, 10)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(64) & "<tr>" & vbCrLf & Space(68) & "<td style=""text-align :center"">" & vbCrLf & Space(72))
            ctrl.SetStaticString(1, vbCrLf & Space(68) & "</td>" & vbCrLf & Space(68) & vbCrLf & Space(68) & "<td style=""text-align: left;"">" & vbCrLf & Space(72))
            ctrl.SetStaticString(2, vbCrLf & Space(68) & "</td>" & vbCrLf & Space(68) & "<td title=""")
            ctrl.SetStaticString(3, """ style=""text-align: left; max-width: 12%;" & vbCrLf & Space(72) & "overflow: hidden; text-overflow: ellipsis;"">" & vbCrLf & Space(72))
            ctrl.SetStaticString(4, vbCrLf & Space(68) & "</td>" & vbCrLf & Space(68) & "<td style=""text-align: left;"">" & vbCrLf & Space(72))
            ctrl.SetStaticString(5, vbCrLf & Space(68) & "</td>" & vbCrLf & Space(68) & "<td style=""text-align: left;"">" & vbCrLf & Space(72))
            ctrl.SetStaticString(6, vbCrLf & Space(68) & "</td>" & vbCrLf & Space(68) & "<td style=""text-align: center;"">" & vbCrLf & Space(72))
            ctrl.SetStaticString(7, vbCrLf & Space(72) & vbCrLf & Space(68) & "</td>" & vbCrLf & Space(68) & "<td style=""text-align: left;"">" & vbCrLf & Space(72))
            ctrl.SetStaticString(8, vbCrLf & Space(68) & "</td>" & vbCrLf & Space(68) & "<td style=""text-align: left;"">" & vbCrLf & Space(72))
            ctrl.SetStaticString(9, vbCrLf & Space(68) & "</td>" & vbCrLf & Space(68) & "<td>" & vbCrLf & Space(72) & "<img src=""../img/Edit.png"" class=""NewButton"" style=""margin-top: 1px; height: 14px;" & vbCrLf & Space(76) & "margin-right: 6px;"" onclick=""EditIssueAndReciepts('")
            ctrl.SetStaticString(10, "');"" />" & vbCrLf & Space(68) & "</td>" & vbCrLf & Space(64) & "</tr>" & vbCrLf & Space(60))
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control51
            Return ctrl
        End Function

        Public Sub __DataBind__control51(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, Convert.ToString(item.DataItem("IRCtype"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(2, Convert.ToString(item.DataItem("IRCtypeName"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(3, Convert.ToString(item.DataItem("IRCtypeName"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(4, Convert.ToString(IIf(item.DataItem("TRANSTYPE") = "I", "ISSUE", "RETURN"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(5, Convert.ToString(item.DataItem("EMC_NAME"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(6, Convert.ToString(IIf(item.DataItem("TRANSTYPE") = "I", item.DataItem("TotalIssuedItems"), item.DataItem("TotalReceivedItems")), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(7, Convert.ToString((New GenFunction()).GetDateString(CDate(item.DataItem("ReferenceDate")), "dd/MM/yyyy"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(8, Convert.ToString((New GenFunction()).GetDateString(CDate(item.DataItem("EntryDate")), "dd/MM/yyyy"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(9, Convert.ToString(item.DataItem("DocNo"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control50(container As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control51()
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control52(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64) & "</table> </tbody>" & vbCrLf & Space(60)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptIssueList() As Repeater
            Dim ctrl As New Repeater()
            rptIssueList = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control49)
            ctrl.ItemTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control50)
            ctrl.FooterTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control52)
            ctrl.ID = "rptIssueList"
            ctrl.Visible = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivRpt() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divRpt = ctrl
            ctrl.ID = "divRpt"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(56)))
            parser.AddParsedSubObject(__BuildControlrptIssueList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(52)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(43797, 283, True))
            parser.AddParsedSubObject(__BuildControldivRpt())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(46) & vbCrLf & Space(48) & "</div>" & vbCrLf & Space(44)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(cells As HtmlTableCellCollection)
            cells.Add(__BuildControl__control48())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSearchROW() As HtmlTableRow
            Dim ctrl As New HtmlTableRow()
            SearchROW = ctrl
            ctrl.ID = "SearchROW"
            __BuildControl__control47(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control46(rows As HtmlTableRowCollection)
            rows.Add(__BuildControlSearchROW())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSearchcontent() As HtmlTable
            Dim ctrl As New HtmlTable()
            Searchcontent = ctrl
            ctrl.ID = "Searchcontent"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "width: 100%; font-size: 12px;padding:0px;margin-top :2px;" & vbCrLf & Space(40))
            ctrl.Border = 0
            ctrl.CellSpacing = 0
            ctrl.CellPadding = 0
            accessor.SetAttribute("class", "dataTable")
            __BuildControl__control46(ctrl.Rows)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivLeftSelections() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            DivLeftSelections = ctrl
            ctrl.ID = "DivLeftSelections"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "color: Black; padding: 0px; box-sizing: border-box;" & vbCrLf & Space(29))
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(44080, 394, True))
            parser.AddParsedSubObject(__BuildControlTblissueheader())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(44474, 264, True))
            parser.AddParsedSubObject(__BuildControlSearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(36) & "</div> " & vbCrLf & Space(36) & vbCrLf & Space(36)))
            parser.AddParsedSubObject(__BuildControlSearchcontent())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(36) & vbCrLf & Space(35) & "</td> </tr> </td> </tr> </table>" & vbCrLf & Space(30) & vbCrLf & Space(33) & vbCrLf & Space(24)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnMode = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hdnMode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(44738, 2307, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(36) & "<tr class=""TableData"" style=""height: 30px;"">" & vbCrLf & Space(40) & "<td style=""width: 5%; padding-left: 11px"" align=""left"">" & vbCrLf & Space(44))
            ctrl.SetStaticString(1, vbCrLf & Space(44))
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control55
            Return ctrl
        End Function

        Public Sub __DataBind__control55(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hidSLno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control56
            Return ctrl
        End Function

        Public Sub __DataBinding__control56(sender As Object, e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""width:  34.6%; text-align: left;"">" & vbCrLf & Space(44))
            ctrl.SetStaticString(1, vbCrLf & Space(44))
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control57
            Return ctrl
        End Function

        Public Sub __DataBind__control57(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("ItemName"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hidItemName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control58
            Return ctrl
        End Function

        Public Sub __DataBinding__control58(sender As Object, e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(item.DataItem("ItemName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hidItemCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control59
            Return ctrl
        End Function

        Public Sub __DataBinding__control59(sender As Object, e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(item.DataItem("ItemCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""width: 7%; text-align: center;"" class=""Stock"">" & vbCrLf & Space(44))
            ctrl.SetStaticString(1, vbCrLf & Space(44))
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control60
            Return ctrl
        End Function

        Public Sub __DataBind__control60(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("STOCK"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hidStock"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control61
            Return ctrl
        End Function

        Public Sub __DataBinding__control61(sender As Object, e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(item.DataItem("STOCK"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""width: 13%; text-align: center;"" id=""tdQuantity"">" & vbCrLf & Space(44))
            ctrl.SetStaticString(1, vbCrLf & Space(44))
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control62
            Return ctrl
        End Function

        Public Sub __DataBind__control62(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("Quantity"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hidIssuedQuantity"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control63
            Return ctrl
        End Function

        Public Sub __DataBinding__control63(sender As Object, e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(item.DataItem("Quantity"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""width: 35.3%;white-space: normal;word-break: break-word;"">" & vbCrLf & Space(44))
            ctrl.SetStaticString(1, vbCrLf & Space(44))
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control64
            Return ctrl
        End Function

        Public Sub __DataBind__control64(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("Remarks"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hidRemarks"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control65
            Return ctrl
        End Function

        Public Sub __DataBinding__control65(sender As Object, e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(item.DataItem("Remarks"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hidDamage"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control66
            Return ctrl
        End Function

        Public Sub __DataBinding__control66(sender As Object, e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(item.DataItem("Damage"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "checkbox")
            ctrl.ID = "chkDamageEntry"
            ctrl.Disabled = True
            accessor.SetAttribute("style", "text-align: center")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control67
            Return ctrl
        End Function

        Public Sub __DataBinding__control67(sender As Object, e As EventArgs)
            Dim ctrl As HtmlInputCheckBox = DirectCast(sender, HtmlInputCheckBox)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.Checked = CBool(IIf(item.DataItem("Damage") = "Y", "true", "false"))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgEdit"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "padding: 1px; margin-top: 1px;" & vbCrLf & Space(48) & "margin-bottom: 1px")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/Edit.png"
            ctrl.ToolTip = "Edit Row"
            ctrl.CommandName = "EditRow"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control68
            Return ctrl
        End Function

        Public Sub __DataBinding__control68(sender As Object, e As EventArgs)
            Dim ctrl As ImageButton = DirectCast(sender, ImageButton)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.CommandArgument = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgDelete"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "padding: 0px; margin-top: 1px;" & vbCrLf & Space(48) & "margin-bottom: 1px")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/boxclose.png"
            ctrl.ToolTip = "Delete Row"
            ctrl.CommandName = "DeleteRow"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control69
            Return ctrl
        End Function

        Public Sub __DataBinding__control69(sender As Object, e As EventArgs)
            Dim ctrl As ImageButton = DirectCast(sender, ImageButton)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.CommandArgument = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control54(container As Control)
            Dim rowNumber As DataBoundLiteralControl = __BuildControl__control55()
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(rowNumber)
            parser.AddParsedSubObject(__BuildControl__control56())
            parser.AddParsedSubObject(__BuildControl__control57())
            parser.AddParsedSubObject(__BuildControl__control58())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control59())
            parser.AddParsedSubObject(__BuildControl__control60())
            parser.AddParsedSubObject(__BuildControl__control61())
            parser.AddParsedSubObject(__BuildControl__control62())
            parser.AddParsedSubObject(__BuildControl__control63())
            parser.AddParsedSubObject(__BuildControl__control64())
            parser.AddParsedSubObject(__BuildControl__control65())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""width: 10%; text-align: center"" class=""DamageClass"">" & vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control66())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control67())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""width: 5%;"" align=""right"">" & vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control68())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""width: 5%;"" align=""left"">" & vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control69())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & Space(36) & "</tr>" & vbCrLf & Space(32)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("class", "Mandatory")
            ctrl.ID = "txtITEMS"
            accessor.SetAttribute("HeaderStyle-HorizontalAlign", "left")
            accessor.SetAttribute("autocomplete", "off")
            ctrl.TabIndex = 7
            accessor.SetAttribute("spellcheck", "false")
            accessor.SetAttribute("placeholder", "Item Name")
            accessor.SetAttribute("Style", "text-align: left;" & vbCrLf & Space(48) & "width: 97%; padding-right: 2px;")
            accessor.SetAttribute("size", "70")
            accessor.SetAttribute("onkeypress", "return ValidAlphabet(event);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "txtITEMactiveList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "txtITEMhideList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TxtStock"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("HeaderStyle-HorizontalAlign", "right")
            accessor.SetAttribute("class", "two-digits Mandatory")
            ctrl.Enabled = False
            ctrl.TabIndex = 8
            accessor.SetAttribute("placeholder", "Stock")
            accessor.SetAttribute("Style", "text-align: center; padding-right: 2px;" & vbCrLf & Space(48) & "width: 89%;")
            accessor.SetAttribute("AutoComplete", "Off")
            ctrl.MaxLength = 10
            accessor.SetAttribute("size", "20")
            accessor.SetAttribute("onkeypress", "return NumbersOnly(event);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtISSUEDquantity"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("HeaderStyle-HorizontalAlign", "right")
            accessor.SetAttribute("class", "two-digits Mandatory")
            ctrl.TabIndex = 8
            accessor.SetAttribute("placeholder", "Issued Quantity")
            accessor.SetAttribute("Style", "text-align: center; padding-right: 2px;" & vbCrLf & Space(48) & "width: 93%;")
            accessor.SetAttribute("AutoComplete", "Off")
            ctrl.MaxLength = 10
            accessor.SetAttribute("size", "20")
            accessor.SetAttribute("onkeypress", "return NumbersOnly(event);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "text")
            accessor.SetAttribute("tabindex", "9")
            ctrl.ID = "txtRemarks"
            accessor.SetAttribute("style", "width: 97.5%;")
            ctrl.MaxLength = 500
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "checkbox")
            ctrl.ID = "chkDamage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/OK.png"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "padding: 2px; margin-top: 0px; margin-bottom: 1px;" & vbCrLf & Space(48) & "height: 17px")
            ctrl.CommandName = "AddRow"
            ctrl.TabIndex = 10
            ctrl.CssClass = "NewButton"
            ctrl.ID = "imgAdd"
            ctrl.ToolTip = "Add Item"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hidFootItemSlno"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../img/boxclose.png"
            ctrl.ID = "imgClear"
            ctrl.CssClass = "NewButton"
            ctrl.CommandName = "ClearRow"
            ctrl.ToolTip = "Clear Row"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "padding: 0px;" & vbCrLf & Space(48) & "margin-top: 0px; margin-bottom: 1px")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control70(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47045, 372, True))
            parser.AddParsedSubObject(__BuildControl__control71())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control72())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control73())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""text-align: center; width: 7%"" class=""Stock"">" & vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control74())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""width: 12%; text-align: center"">" & vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control75())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""width: 35.3%; text-align: left;"">" & vbCrLf & Space(44) & vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control76())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""text-align: center; width: 10%"" class=""DamageClass"">" & vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control77())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style="""" align=""right"">" & vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control78())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style="""">" & vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control79())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            parser.AddParsedSubObject(__BuildControl__control80())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & Space(40) & "</td>" & vbCrLf & Space(36) & "</tr>" & vbCrLf & Space(36) & "</table> </tbody>" & vbCrLf & Space(32)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptItemSelection() As Repeater
            Dim ctrl As New Repeater()
            rptItemSelection = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control53)
            ctrl.ItemTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control54)
            ctrl.FooterTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control70)
            ctrl.ID = "rptItemSelection"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivItemSelection() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divItemSelection = ctrl
            ctrl.ID = "divItemSelection"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("class", "LGBorder")
            accessor.SetAttribute("style", "margin-top:1px")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(28) & vbCrLf & Space(28)))
            parser.AddParsedSubObject(__BuildControlhdnMode())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(28)))
            parser.AddParsedSubObject(__BuildControlrptItemSelection())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(24)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidDocNo() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidDocNo = ctrl
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "hidden")
            ctrl.ID = "hidDocNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivRepeater() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divRepeater = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divRepeater"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "margin-top: 0%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(28) & vbCrLf & Space(28) & vbCrLf & Space(14)))
            parser.AddParsedSubObject(__BuildControlDivLeftSelections())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(24)))
            parser.AddParsedSubObject(__BuildControldivItemSelection())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(24)))
            parser.AddParsedSubObject(__BuildControlhidDocNo())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(24)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLBLmsg() As Label
            Dim ctrl As New Label()
            LBLmsg = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LBLmsg"
            ctrl.Visible = False
            ctrl.ForeColor = System.Drawing.Color.Green
            Dim font As FontInfo = ctrl.Font
            Dim size As New Unit(12.0R, UnitType.Point)
            font.Size = New FontUnit(size)
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClr() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnClr = ctrl
            ctrl.TemplateControl = Me
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("type", "button")
            ctrl.ID = "btnClr"
            accessor.SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(20) & "<div id=""SummaryDiv1"" style=""margin-left: 0px; height: 100%; width:100%;box-sizing:border-box;"">" & vbCrLf & Space(24)))
            parser.AddParsedSubObject(__BuildControldivRepeater())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(20) & "</div>" & vbCrLf & Space(20)))
            parser.AddParsedSubObject(__BuildControlLBLmsg())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(20)))
            parser.AddParsedSubObject(__BuildControlbtnClr())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(16)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control10)
            ctrl.ID = "UpdatePanel1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCallingPageDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("iframe")
            CallingPageDiv = ctrl
            ctrl.ID = "CallingPageDiv"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("style", "max-width: 100%; display: none;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(12)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdSave() As Button
            Dim ctrl As New Button()
            cmdSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmdSave"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "height: 30px; cursor: pointer;" & vbCrLf & Space(32) & "font-weight: bold")
            ctrl.Text = "Save [Alt+S]"
            ctrl.TabIndex = 12
            ctrl.CssClass = "NewButton"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPrint() As Button
            Dim ctrl As New Button()
            btnPrint = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnPrint"
            ctrl.Visible = False
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "height: 30px; cursor: pointer; font-weight: bold")
            ctrl.Text = "Print [Alt+P]"
            ctrl.TabIndex = 12
            ctrl.CssClass = "NewButton"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdSearch() As Button
            Dim ctrl As New Button()
            cmdSearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmdSearch"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "height: 30px; cursor: pointer; font-weight: bold")
            ctrl.TabIndex = 14
            ctrl.Text = "Search [Alt+R]"
            ctrl.CssClass = "NewButton"
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdCancel() As Button
            Dim ctrl As New Button()
            cmdCancel = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmdCancel"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "height: 30px; cursor: pointer; font-weight: bold")
            ctrl.TabIndex = 13
            ctrl.Text = "Clear [Alt+C]"
            ctrl.CssClass = "NewButton"
            ctrl.AccessKey = "c"
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdClose() As Button
            Dim ctrl As New Button()
            cmdClose = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmdClose"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("Style", "height: 30px; cursor: pointer; font-weight: bold;" & vbCrLf & Space(32) & "margin-right: 4%;")
            ctrl.Text = "Close [Alt+O]"
            ctrl.TabIndex = 15
            ctrl.CssClass = "NewButton"
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control81(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(16) & "<table width=""100%"" border=""0"" cellspacing=""0"" cellpadding=""2"" style=""height: 100%;"" id=""tblbottom"">" & vbCrLf & Space(20) & "<tr>" & vbCrLf & Space(24) & "<td style=""text-align: right"">" & vbCrLf & Space(28)))
            parser.AddParsedSubObject(__BuildControlcmdSave())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(28)))
            parser.AddParsedSubObject(__BuildControlbtnPrint())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(33)))
            parser.AddParsedSubObject(__BuildControlcmdSearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(28)))
            parser.AddParsedSubObject(__BuildControlcmdCancel())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(28)))
            parser.AddParsedSubObject(__BuildControlcmdClose())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(24) & "</td>" & vbCrLf & Space(20) & "</tr>" & vbCrLf & Space(16) & "</table>" & vbCrLf & Space(12)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control83() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "cmdSave"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control84() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnPrint"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "cmdSearch"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control86() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "cmdClose"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control82(triggers As UpdatePanelTriggerCollection)
            triggers.Add(__BuildControl__control83())
            triggers.Add(__BuildControl__control84())
            triggers.Add(__BuildControl__control85())
            triggers.Add(__BuildControl__control86())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            UpdatePanel2 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control81)
            ctrl.ID = "UpdatePanel2"
            __BuildControl__control82(ctrl.Triggers)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivFooterTools() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divFooterTools = ctrl
            ctrl.ID = "divFooterTools"
            Dim accessor As IAttributeAccessor = ctrl
            accessor.SetAttribute("class", "LGShadow LGShadow")
            accessor.SetAttribute("style", "position: fixed; bottom: -4px;" & vbCrLf & Space(16) & "left: 0px; background-color: #f1f1f1; width: 100%; padding: 10px; text-align: right;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(8)))
            parser.AddParsedSubObject(__BuildControlUpdatePanel2())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(4)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(4)))
            parser.AddParsedSubObject(__BuildControlScriptManger1())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47417, 769, True))
            parser.AddParsedSubObject(__BuildControlUpdateProgess1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(12)))
            parser.AddParsedSubObject(__BuildControlUpdatePanel1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(12)))
            parser.AddParsedSubObject(__BuildControlCallingPageDiv())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(8) & "</div>" & vbCrLf & Space(4) & "</div>" & vbCrLf & Space(4)))
            parser.AddParsedSubObject(__BuildControldivFooterTools())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(4)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(container As laundry_issuereceipt_aspx)
            InitializeCulture()
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            parser.AddParsedSubObject(__BuildControl__control2())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body onload=""forFocusingCursor()"">" & vbCrLf & Space(4)))
            parser.AddParsedSubObject(__BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -2097374831
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
