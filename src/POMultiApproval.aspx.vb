Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Data
Imports System.Text
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.Services
Imports System.Globalization
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI

''' <summary>
''' Page for approving or rejecting several purchase orders at once. Server events bind a repeater
''' of orders filtered by date range, supplier and approval limit. The shared web methods return
''' ready-built HTML fragments for store lookup, order details, an item's last purchases and saved
''' terms. Row checkboxes are enabled by comparing each order's completed approval level with the
''' user's level, which is kept in hidUserLevel.
''' </summary>
Public Class PharmacyStore_POMultiApproval
    Inherits System.Web.UI.Page

    Protected WithEvents Head1 As System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents ScriptManager2 As System.Web.UI.ScriptManager
    Protected WithEvents divLoadMessage As System.Web.UI.UpdateProgress
    Protected WithEvents txtFrmDate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtToDate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSupplier As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidSuCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidIGSTsupplier As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidSupplierGSTtin As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents spnStoreselect As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents chkUnderLimit As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAboveLimit As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkAll As System.Web.UI.WebControls.CheckBox
    Protected WithEvents SearchBtn As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents lblCapApproval As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblTotalData As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidApprRights As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidUserLevel As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents rptGRNWiseSearch As System.Web.UI.WebControls.Repeater
    Protected WithEvents SelDetails As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnSave As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnClose As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hdnpath As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnsmenuid As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents DivGRN As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divBackground As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divDisplay As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel1 As System.Web.UI.UpdatePanel
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Shared helper for session checks, date parsing, client script injection and log writing,
    ''' used by every instance member. The shared web methods create their own copy because they
    ''' have no page instance.
    ''' </summary>
    Private _genFn As New GenFunction
    ''' <summary>
    ''' Decimal places from the hospital inventory settings. Page fields do not survive between
    ''' requests, so Page_Load reloads both on every request, postbacks included.
    ''' </summary>
    Public QtyDecimal As Integer
    Public invdecimal As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before anything else so no settings or approval data are read for a request without
        ' a valid session.
        _genFn.CheckSession()
        Dim dtInvSettings As DataTable
        Try
            dtInvSettings = New PharmacyStoreBLL().GetInventorySettingsForHospital()
            ' Only the first settings row is read. A missing row or a null column throws here, and
            ' the catch below only logs it, so the first-load setup further down is skipped.
            QtyDecimal = CInt(dtInvSettings.Rows(0)("HON_DECIMAL"))
            invdecimal = CInt(dtInvSettings.Rows(0)("HON_INVENTORYDECIMAL"))
            If IsPostBack = False Then
                ' The default range is one month back to today, in dd/MM/yyyy because FillRepeater
                ' parses both fields with that exact pattern.
                txtFrmDate.Value = Date.Now.AddMonths(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                txtToDate.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

                ' Order matters. LoadApprovalLimits fills hidUserLevel and can uncheck
                ' chkUnderLimit, and LoadRights fills hidApprRights. The search call then binds
                ' the repeater, and its ItemDataBound handler reads all three values. Calling the
                ' search first would bind rows against empty levels and rights.
                LoadApprovalLimits()
                LoadRights()
                ' The click handler is called directly with Nothing arguments so the first page
                ' view already shows the default month's orders. The handler does not use its
                ' arguments.
                SearchBtn_ServerClick(Nothing, Nothing)
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    <System.Web.Services.WebMethod()>
    Public Shared Function LoadAjax(ByVal paramData As Dictionary(Of String, String)) As String
        Dim dt As DataTable
        Dim sbHTML As New StringBuilder
        Dim strHTML As String
        Dim strCodeorDesc As String = ""

        Try
            ' Len of a missing session value is 0, so an expired session gets a red message list
            ' instead of data and the lookup never runs.
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then
                sbHTML.AppendLine("<Ul>")
                sbHTML.AppendLine("<li><a><span style='color:red'>Session Expired</span></a><li>")
                sbHTML.AppendLine("</Ul>")
                Return sbHTML.ToString
            End If
            Select Case paramData("Type")
                Case "STORE"
                    ' Builds a LIKE condition on the upper-cased filter text, with single quotes
                    ' doubled so a name such as O'Brien stays inside the string literal.
                    strCodeorDesc = " PSC_DESC like '%" + paramData("sFilter").ToUpper.Replace("'", "''") + "%' "
                    Dim ShowFatsItems As String = "Y"
                    Select Case HttpContext.Current.Session.ToString.ToUpper
                        Case "NORTENIX" : ShowFatsItems = "N"
                    End Select
                    dt = New PharmacyStoreBLL().GetStore(paramData("HoCode"), "", strCodeorDesc, ShowFatsItems)
                    If dt.Rows.Count > 0 Then
                        sbHTML.AppendLine("<Ul style='white-space: nowrap;'>")
                        Dim rowCnt As Integer = 0
                        For Each drw As DataRow In dt.Rows
                            ' The check runs before the row is added while rowCnt counts from 0,
                            ' so up to 51 stores are listed before the loop stops.
                            If (rowCnt > 50) Then Exit For
                            ' The typed filter is regex-escaped so characters like "." or "("
                            ' match literally. Matching ignores case and the match is replaced
                            ' with the text as typed, wrapped in red. For example, filter "ol" on
                            ' "PARACETOL" becomes "Paracet" followed by a red "ol".
                            sbHTML.AppendLine("<li><a href='javascript:void(0)' onclick=""javascript:InsertStore('" & StrConv(drw("PSC_DESC"), VbStrConv.ProperCase) & "','" & drw("ST_CODE") & "');"">" & Regex.Replace(StrConv(drw("PSC_DESC"), VbStrConv.ProperCase), Regex.Escape(paramData("sFilter")), "<span style='color:red'>" & paramData("sFilter") & "</span>", RegexOptions.IgnoreCase) & "</a></li>")
                            rowCnt = rowCnt + 1
                        Next
                        sbHTML.AppendLine("</Ul>")
                    Else
                        sbHTML.AppendLine("<Ul>")
                        sbHTML.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                        sbHTML.AppendLine("</Ul>")
                    End If
            End Select
            strHTML = sbHTML.ToString
        Catch ex As Exception
            Dim _genFn As New GenFunction
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            strHTML = "Initializing Error"
        End Try
        Return strHTML

    End Function


    <System.Web.Services.WebMethod()>
    Public Shared Function ViewPODetails(ByVal paramData As Dictionary(Of String, String)) As String
        Dim objBLL As New PharmacyStoreBLL
        Dim objGen As New GenFunction
        Dim dtDetails As DataTable
        Dim strExhtml As New StringBuilder

        Try
            dtDetails = objBLL.GetPOINDetl(paramData("pocslno"), paramData("hocode"))
            If Not IsNothing(dtDetails) Then
                If dtDetails.Rows.Count > 0 Then
                    strExhtml.AppendLine("<table id='tblIssItem' class='CommonTable DataTable' style='colour:black;width:100%;font-size:1.3em;' cellpadding='0' cellspacing='0'>")
                    ' Every row repeats the order header columns, so the first row alone feeds the
                    ' header block and later the footer total.
                    Dim row = dtDetails.Rows(0)
                    strExhtml.AppendLine("<tr>")
                    strExhtml.AppendLine("<td><b>PO NO</b></td>")
                    strExhtml.AppendLine("<td><b>:</b></td>")
                    strExhtml.AppendLine("<td><b>" & If(IsDBNull(row("PO_NO")), "", row("PO_NO")) & "</b></td>")

                    strExhtml.AppendLine("<td><b>Date</b></td>")
                    strExhtml.AppendLine("<td><b>:</b></td>")
                    strExhtml.AppendLine("<td><b>" & If(IsDBNull(row("POD_DATE")), "", row("POD_DATE")) & "</b></td>")

                    strExhtml.AppendLine("</tr>")
                    strExhtml.AppendLine("<tr>")
                    strExhtml.AppendLine("<td><b>Store</b></td>")
                    strExhtml.AppendLine("<td><b>:</b></td>")
                    strExhtml.AppendLine("<td><b>" & If(IsDBNull(row("PSC_DESC")), "", row("PSC_DESC")) & "</b></td>")

                    strExhtml.AppendLine("<td><b>Entered By</b></td>")
                    strExhtml.AppendLine("<td><b>:</b></td>")
                    strExhtml.AppendLine("<td><b>" & If(IsDBNull(row("USC_NAME")), "", row("USC_NAME")) & "</b></td>")
                    strExhtml.AppendLine("</tr>")

                    strExhtml.AppendLine("<tr>")
                    strExhtml.AppendLine("<td><b>Supplier</b></td>")
                    strExhtml.AppendLine("<td><b>:</b></td>")
                    strExhtml.AppendLine("<td><div>" & HttpUtility.HtmlEncode(If(IsDBNull(row("SUC_NAME")), "", row("SUC_NAME"))) & "</div></td>")

                    strExhtml.AppendLine("<td><b>Order Type</b></td>")
                    strExhtml.AppendLine("<td><b>:</b></td>")
                    strExhtml.AppendLine("<td><b>" & If(IsDBNull(row("TYPEDESC")), "", row("TYPEDESC")) & "</b></td>")
                    strExhtml.AppendLine("</tr>")
                    ' The remarks row is added only when POC_REMARK is not null, so the inner null
                    ' check never takes its empty branch.
                    If Not IsDBNull(row("POC_REMARK")) Then
                        strExhtml.AppendLine("<tr>")
                        strExhtml.AppendLine("<td><b>Remarks</b></td>")
                        strExhtml.AppendLine("<td><b>:</b></td>")
                        strExhtml.AppendLine("<td colspan='4'>")
                        strExhtml.AppendLine("<b>" & HttpUtility.HtmlEncode(If(IsDBNull(row("POC_REMARK")), "", row("POC_REMARK"))) & "</b>")
                        strExhtml.AppendLine("</td>")
                        strExhtml.AppendLine("</tr>")
                    End If
                    strExhtml.AppendLine("</table>")

                    strExhtml.AppendLine("<table id='tblIssItemDetail' class='CommonTable DataTable' style='colour:black;width:99%;font-size:1.1em;' cellpadding='0' cellspacing='0'>")
                    strExhtml.AppendLine("<thead>")

                    ' There are fifteen header cells, the last an unlabeled icon column. The
                    ' footer's colspan of 13 plus its label and value cells must keep adding up to
                    ' fifteen if columns change.
                    strExhtml.AppendLine("<th>Sl#</th>")
                    strExhtml.AppendLine("<th>Item</th>")
                    strExhtml.AppendLine("<th>Item Code</th>")
                    strExhtml.AppendLine("<th  style='text-align:right;'>Qty</th>")
                    strExhtml.AppendLine("<th style='padding-left:.5em;'>Qty Type</th>")
                    strExhtml.AppendLine("<th  style='text-align:right;'>Free Qty</th>")
                    strExhtml.AppendLine("<th style='padding-left:.5em;'>Free Type</th>")
                    strExhtml.AppendLine("<th  style='text-align:right;'>P.Rate</th>")
                    strExhtml.AppendLine("<th  style='text-align:right;'>MRP</th>")
                    strExhtml.AppendLine("<th  style='text-align:right;'>Disc(%)</th>")
                    strExhtml.AppendLine("<th style='text-align:right;'>Disc Amt</th>")
                    strExhtml.AppendLine("<th style='padding-left:.5em;'>Tax Desc</th>")
                    strExhtml.AppendLine("<th style='text-align:right;'>Tax Amt</th>")
                    strExhtml.AppendLine("<th style='text-align:right;'>Amount</th>")
                    strExhtml.AppendLine("<th style='width:0.5em;'></th>")
                    strExhtml.AppendLine("</thead><tbody>")
                    For Each drw As DataRow In dtDetails.Rows
                        With drw
                            strExhtml.AppendLine("<tr>")
                            strExhtml.AppendLine("<td>" & drw("SL") & "</td>")
                            strExhtml.AppendLine("<td title='" & HttpUtility.HtmlEncode(drw("ITC_DESC")) & "'><div class='overflowEllipsis'>" & HttpUtility.HtmlEncode(drw("ITC_DESC")) & "</div></td>")
                            strExhtml.AppendLine("<td>" & drw("ITC_ALIAS") & "</td>")
                            ' FormatNumber's last argument, TriState.False, turns off digit
                            ' grouping. For example, 1234.5 with QtyDecimal 2 prints as 1234.50.
                            ' Quantities and money amounts use QtyDecimal, while purchase rate and
                            ' MRP use RateRound.
                            strExhtml.AppendLine("<td  style='text-align:right;'>" & FormatNumber(.Item("PDN_QTY"), paramData("QtyDecimal"), TriState.UseDefault, TriState.UseDefault, TriState.False) & "</td>")
                            strExhtml.AppendLine("<td style='padding-left:.5em;'>" & drw("ITC_PURTYPE") & "</td>")
                            strExhtml.AppendLine("<td  style='text-align:right;'>" & FormatNumber(.Item("PDN_FREE"), paramData("QtyDecimal"), TriState.UseDefault, TriState.UseDefault, TriState.False) & "</td>")
                            strExhtml.AppendLine("<td style='padding-left:.5em;'>" & drw("ITC_FRETYPE") & "</td>")
                            strExhtml.AppendLine("<td  style='text-align:right;'>" & FormatNumber(.Item("PDN_RATE"), paramData("RateRound"), TriState.UseDefault, TriState.UseDefault, TriState.False) & "</td>")
                            strExhtml.AppendLine("<td  style='text-align:right;'>" & FormatNumber(.Item("PDN_MRP"), paramData("RateRound"), TriState.UseDefault, TriState.UseDefault, TriState.False) & "</td>")
                            strExhtml.AppendLine("<td  style='text-align:right;'>" & drw("PDN_DISPER") & "</td>")
                            strExhtml.AppendLine("<td  style='text-align:right;'>" & FormatNumber(.Item("PDN_DISAMT"), paramData("QtyDecimal"), TriState.UseDefault, TriState.UseDefault, TriState.False) & "</td>")
                            strExhtml.AppendLine("<td style='padding-left:.5em;'>" & drw("TXC_DESC") & "</td>")
                            strExhtml.AppendLine("<td style='text-align:right;'>" & FormatNumber(.Item("PDN_TAXAMT"), paramData("QtyDecimal"), TriState.UseDefault, TriState.UseDefault, TriState.False) & "</td>")
                            strExhtml.AppendLine("<td style='text-align:right;'>" & FormatNumber(.Item("PDN_VALUE"), paramData("QtyDecimal"), TriState.UseDefault, TriState.UseDefault, TriState.False) & "</td>")
                            ' The view icon carries the item's code and encoded name in data
                            ' attributes along with the GetItem class. These are the values
                            ' lastThreePurchaseDetails takes as ItmCode and ItemName.
                            strExhtml.AppendLine("<td style='text-align:right;width:.5em;'><img src='../Img/view.png' title='View Last Three Purchases' alt='' class='GetItem' data-itemCode='" & drw("IT_CODE") & "' data-itemName='" & HttpUtility.HtmlEncode(drw("ITC_DESC")) & "'>" & "</td>")
                            strExhtml.AppendLine("</tr>")

                        End With

                    Next
                    strExhtml.AppendLine("</tbody>")
                    strExhtml.AppendLine("<tfoot>")
                    strExhtml.AppendLine("<tr style='font-size:1.1em;'>")
                    strExhtml.AppendLine("<td colspan='13'></td>")
                    strExhtml.AppendLine("<td><b>Total Amount :</b></td>")
                    ' The total comes from PON_AMOUNT on the first row, not from adding the line
                    ' amounts.
                    strExhtml.AppendLine("<td ><b>" & FormatNumber(row("PON_AMOUNT"), paramData("QtyDecimal"), TriState.UseDefault, TriState.UseDefault, TriState.False) & "</b></td>")

                    strExhtml.AppendLine("</tr>")
                    strExhtml.AppendLine("</tfoot>")
                    strExhtml.AppendLine("</table>")
                End If
            End If
            Return strExhtml.ToString

        Catch ex As Exception
            objGen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return ""
        Finally
        End Try

    End Function

    <System.Web.Services.WebMethod()>
    Public Shared Function lastThreePurchaseDetails(ItmCode As String, ItemName As String, QtyRound As Integer, RateRound As Integer) As String
        Dim obj As New IndentPreparationBLL
        Dim dt As DataTable
        Dim sbHTML As New StringBuilder
        Dim _genFn As New GenFunction
        Try
            dt = obj.GetlastThreePurchaseDetails(ItmCode)
            If Not IsNothing(dt) Then
                If dt.Rows.Count > 0 Then
                    sbHTML.Append("<div>")
                    sbHTML.Append("<table class='CommonTable' style='width:100%;height:100%;colour:black; border:none;font-size: 16px;     font-family: Arial, Helvetica, sans-serif;'><tr><td>Last 3 Purchase details of <b style='color: rgb(255, 255, 255);background-color: #FF6600;padding: 5px;text-shadow: 1px 1px 2px #2F2626;'>" & HttpUtility.HtmlEncode(ItemName) & "</b></td></tr></table>")
                    sbHTML.Append("<table style='width:100%;' class='RulledTable'>")
                    sbHTML.Append("<tr>")
                    sbHTML.Append("<th style='' align='left'>Doc#</th>")
                    sbHTML.Append("<th style='' align='left'>Bill#</th>")
                    sbHTML.Append("<th style='' align='left'>Pur.Date</th>")
                    sbHTML.Append("<th style='' align='left'>Party</th>")
                    sbHTML.Append("<th style='' align='left'>Batch</th>")
                    sbHTML.Append("<th style='' align='right'>Purch.Rate</th>")
                    sbHTML.Append("<th style='' align='right'>Stock Value</th>")
                    ' Qty and Free each span two columns, one for the number and one for its unit
                    ' type. That makes eleven data cells per row, matching the cells appended
                    ' below.
                    sbHTML.Append("<th colspan='2' align='center' style='text-align: right;'>Qty</th>")
                    sbHTML.Append("<th colspan='2' align='center' style='text-align: right;'>Free</th>")
                    sbHTML.Append("</tr>")
                    For Each drw As DataRow In dt.Rows
                        sbHTML.Append("<tr>")

                        sbHTML.Append("<td>" & drw("doc") & "</td>")
                        sbHTML.Append("<td>" & drw("bill") & "</td>")
                        ' DAY is converted with CDate, so a null purchase date throws and the
                        ' whole call falls into the catch and returns "".
                        sbHTML.Append("<td>" & CDate(drw("DAY")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & "</td>")


                        If Not IsDBNull(drw("Suplier")) Then
                            sbHTML.Append("<td>" & HttpUtility.HtmlEncode(StrConv(drw("Suplier"), VbStrConv.ProperCase)) & "</td>")
                        Else
                            sbHTML.Append("<td></td>")
                        End If
                        sbHTML.Append("<td>" & drw("itc_batchno") & "</td>")

                        If Not IsDBNull(drw("rates")) Then
                            ' FormatNumber with True, False, False keeps a leading zero, shows
                            ' negatives with a minus sign and drops grouping. For example, a rate
                            ' of 0.5 with RateRound 2 gives "0.50". Null columns leave the cell
                            ' empty instead of printing 0.
                            sbHTML.Append("<td style='text-align: right;'>" & FormatNumber(Val(drw("rates")), RateRound, True, False, False) & "</td>")
                        Else
                            sbHTML.Append("<td style='text-align: right;'></td>")
                        End If

                        If Not IsDBNull(drw("stkvalue")) Then
                            sbHTML.Append("<td style='text-align: right;'>" & FormatNumber(Val(drw("stkvalue")), QtyRound, True, False, False) & "</td>")
                        Else
                            sbHTML.Append("<td style='text-align: right;'></td>")
                        End If

                        If Not IsDBNull(drw("qty")) Then
                            sbHTML.Append("<td style='text-align: right;'>" & FormatNumber(Val(drw("qty")), QtyRound, True, False, False) & "</td>")
                        Else
                            sbHTML.Append("<td style='text-align: right;'></td>")
                        End If

                        sbHTML.Append("<td>" & drw("purchtype") & "</td>")

                        If Not IsDBNull(drw("free")) Then
                            sbHTML.Append("<td style='text-align: right;'>" & FormatNumber(Val(drw("free")), QtyRound, True, False, False) & "</td>")
                        Else
                            sbHTML.Append("<td style='text-align: right;'></td>")
                        End If

                        sbHTML.Append("<td>" & drw("freetype") & "</td>")
                        sbHTML.Append("</tr>")
                    Next
                    sbHTML.Append("</table>")
                    sbHTML.Append("</div>")
                End If
            End If

            Return sbHTML.ToString
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' Assigning the function name sets the return value, so execution falls through to End
            ' Function and returns an empty string after logging.
            lastThreePurchaseDetails = ""
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Also called directly from Page_Load on first load, so it must not depend on sender or e.
    ''' </summary>
    Protected Sub SearchBtn_ServerClick(sender As Object, e As EventArgs) Handles SearchBtn.ServerClick
        FillRepeater()
    End Sub

    ''' <summary>
    ''' Validates the date range, collects all stores of the session's hospital and binds the orders
    ''' waiting for approval to the repeater. Validation failures show a client warning, focus the
    ''' bad field and leave the repeater as it was.
    ''' </summary>
    Sub FillRepeater()
        Dim dt As DataTable

        ' An empty From field leaves frmdate at Date's default minimum and an empty To field
        ' leaves Todate at Date.MaxValue, so a blank side means no bound on that side.
        Dim frmdate As Date
        Dim Todate As Date = Date.MaxValue

        Try
            Dim strSUC_CODE As String = hidSuCode.Value.Trim
            If txtFrmDate.Value.Trim.Length > 0 Then
                If _genFn.ConvertToDate(txtFrmDate.Value.Trim, frmdate, "dd/MM/yyyy") = False Then
                    _genFn.RunScript(Me, "ShowError('Warning','Invalid From Date ');", True)
                    txtFrmDate.Focus()
                    Exit Sub
                End If
            End If
            If txtToDate.Value.Trim.Length > 0 Then
                If _genFn.ConvertToDate(txtToDate.Value.Trim, Todate, "dd/MM/yyyy") = False Then
                    _genFn.RunScript(Me, "ShowError('Warning','Invalid To Date ');", True)
                    txtToDate.Focus()
                    Exit Sub
                End If
            End If

            ' Runs only after both fields have parsed or been left blank. For example, 10/05/2024
            ' to 01/05/2024 is rejected, and a blank From passes because its minimum date never
            ' exceeds any To date.
            If frmdate > Todate Then
                _genFn.RunScript(Me, "ShowError('Warning','From Date Cannot be Greater than To Date ');", True)
                txtFrmDate.Focus()
                Exit Sub
            End If
            Dim strstores As String = ""
            ' Every store of the session hospital is included, whatever is typed in any store
            ' field on the page, and the fourth argument is fixed at "Y".
            Dim dtStores As DataTable = New PharmacyStoreBLL().GetStore(Session("HoCode"), "", "", "Y")
            If dtStores.Rows.Count > 0 Then
                For Each drw As DataRow In dtStores.Rows
                    If strstores <> "" Then
                        ' Codes are joined with "','" and have no outer quotes. For example,
                        ' stores S1, S2 and S3 give S1','S2','S3.
                        strstores = strstores + "','"
                    End If
                    strstores = strstores + drw("ST_CODE").ToString
                Next
            End If

            Dim showDetails As String = ""
            ' Above-limit takes priority when both boxes are checked. "A" means above limit, "U"
            ' under limit, and "B" when neither is checked. When LoadApprovalLimits has unchecked
            ' chkUnderLimit, only "A" or "B" can result.
            If chkAboveLimit.Checked = True Then
                showDetails = "A"
            ElseIf chkUnderLimit.Checked = True Then
                showDetails = "U"
            Else
                showDetails = "B"
            End If
            dt = New PharmacyStoreBLL().POListforApproval(frmdate, Todate, strstores, Session("HoCode"), strSUC_CODE, showDetails)


            If dt.Rows.Count > 0 Then
                rptGRNWiseSearch.DataSource = dt
                rptGRNWiseSearch.DataBind()
            Else
                ' Binding Nothing clears the rows from an earlier search, so an empty result does
                ' not leave stale orders on screen.
                rptGRNWiseSearch.DataSource = Nothing
                rptGRNWiseSearch.DataBind()

            End If

        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")

        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Saves every row whose approve or reject box is checked as one list through
    ''' UpdatePOApprDispMultiLevel, then shows the outcome and rebinds. If no row is checked it
    ''' shows a warning and returns without calling the save or rebinding.
    ''' </summary>
    Protected Sub btnSave_ServerClick(sender As Object, e As EventArgs) Handles btnSave.ServerClick
        Try
            Dim anyChecked As Boolean = False
            Dim objPH As New PharmacyStoreBLL
            Dim lstItems As New List(Of POApprove)
            Dim objApproval As POApprove
            Dim saveStatus As Boolean = False

            ' The level is read fresh from the database, not from the posted hidden field. Writing
            ' it back into hidUserLevel ensures the rebind at the end enables checkboxes against
            ' the current level.
            Dim userLevel As String = GetUserApprovalLevel()
            Me.hidUserLevel.Value = userLevel
            With rptGRNWiseSearch
                For i = 0 To .Items.Count - 1
                    ' Or evaluates both sides, so both lookups run for every row. A row with both
                    ' boxes checked is saved with Rejected set to True.
                    If CType(.Items(i).FindControl("chkAppprove"), CheckBox).Checked = True Or CType(.Items(i).FindControl("ChkReject"), CheckBox).Checked = True Then
                        anyChecked = True
                        objApproval = New POApprove
                        objApproval.POC_SLNO = CType(.Items(i).FindControl("hidpocslno"), HtmlInputHidden).Value
                        objApproval.PO_APPR_USR = Session("UserCode")
                        objApproval.POC_APPREMARK = CType(.Items(i).FindControl("txtRemarks"), TextBox).Text
                        ' Val turns an empty or non-numeric hidden value into 0, so a row missing
                        ' these values is saved as zero total and zero completed levels. An empty
                        ' user level likewise gives ApprovingLevel 0.
                        objApproval.TotApprovalLevel = Val(CType(.Items(i).FindControl("hidTotApp"), HtmlInputHidden).Value)
                        objApproval.AppCompletedLevel = Val(CType(.Items(i).FindControl("hidTotCompApp"), HtmlInputHidden).Value)
                        objApproval.Rejected = CType(.Items(i).FindControl("ChkReject"), CheckBox).Checked
                        objApproval.ApprovingLevel = Val(userLevel)
                        lstItems.Add(objApproval)
                    End If
                Next
            End With
            If anyChecked = False Then
                _genFn.RunScript(Me, "ShowError('Warning','Please select a Purchase Order')", False)
                Exit Sub
            End If
            saveStatus = objPH.UpdatePOApprDispMultiLevel(lstItems)
            If saveStatus = True Then
                _genFn.RunScript(Me, "ShowError('Information','Purchase Order approval complete')", False)
            Else
                _genFn.RunScript(Me, "ShowError('Warning','Purchase Order approval Failed')", False)
            End If
            ' Rebinds after either outcome so statuses and checkbox states reflect whatever the
            ' save changed.
            FillRepeater()
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Save Failed');", False)
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Reads the user's menu rights for the "PS" menu and turns two entries into page flags. Store
    ''' selection becomes visible, and hidApprRights becomes "Y" to let ItemDataBound skip its
    ''' lower-level restriction. Neither flag is ever reset to off here.
    ''' </summary>
    Sub LoadRights()
        Dim objMnu As New MenuBLL
        Dim dtResult As DataTable

        dtResult = objMnu.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "PS", "S", "")
        If dtResult.Select("CMENU_UNIQUEID='ALLOW_STORE_SELECTION_POAPPROVAL'").Count > 0 Then
            spnStoreselect.Visible = True
        End If
        If dtResult.Select("CMENU_UNIQUEID='ALLOW_LOWER_LEVEL_APPROVE'").Count > 0 Then
            hidApprRights.Value = "Y"
        End If
    End Sub
    ''' <summary>
    ''' Returns the user's PSN_APPLEVEL as text, or an empty string when the user has no approval
    ''' row or the level is null. Val later turns that empty string into 0.
    ''' </summary>
    Private Function GetUserApprovalLevel() As String
        Dim dtLimits As DataTable = New PharmacyStoreBLL().GetPOApprovalUser(Session("USERCODE"))
        If Not dtLimits Is Nothing AndAlso dtLimits.Rows.Count > 0 AndAlso Not IsDBNull(dtLimits.Rows(0)("PSN_APPLEVEL")) Then
            Return dtLimits.Rows(0)("PSN_APPLEVEL").ToString
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Fills the approval limit label and hidUserLevel from the user's approval row. When
    ''' PSC_FORALLPO is "Y", it hides the limit caption and the under-limit option and checks
    ''' chkAll. It runs only on first load, so those control states then persist through view state.
    ''' </summary>
    Sub LoadApprovalLimits()
        Try
            Dim objBLL As New PharmacyStoreBLL
            Dim dtLimits As New DataTable
            dtLimits = objBLL.GetPOApprovalUser(Session("USERCODE"))
            If Not dtLimits Is Nothing Then
                If dtLimits.Rows.Count > 0 Then
                    If Not IsDBNull(dtLimits.Rows(0)("MAXLIMIT")) Then
                        ' Val keeps the label numeric. For example, "50000.00" shows as 50000.
                        lblTotalData.InnerText = Val(dtLimits.Rows(0)("MAXLIMIT"))
                    End If
                    If Not IsDBNull(dtLimits.Rows(0)("PSN_APPLEVEL")) Then
                        hidUserLevel.Value = dtLimits.Rows(0)("PSN_APPLEVEL")
                    End If
                    If Not IsDBNull(dtLimits.Rows(0)("PSC_FORALLPO")) Then
                        If dtLimits.Rows(0)("PSC_FORALLPO") = "Y" Then
                            lblTotalData.Visible = False
                            lblCapApproval.Visible = False
                            chkAll.Checked = True
                            chkUnderLimit.Visible = False
                            chkUnderLimit.Checked = False
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Sets each order row's status text and decides whether its approve and reject boxes stay
    ''' usable. It compares the row's completed level (hidTotCompApp) with the user's level
    ''' (hidUserLevel). Header and footer items are skipped because they lack these controls.
    ''' </summary>
    Protected Sub rptGRNWiseSearch_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptGRNWiseSearch.ItemDataBound
        Try
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then

                Dim hidTotComp As HtmlInputHidden = CType(e.Item.FindControl("hidTotCompApp"), HtmlInputHidden)

                Dim lblStatus As HtmlGenericControl = CType(e.Item.FindControl("lblAppStatus"), HtmlGenericControl)
                Dim chkAppr As CheckBox = CType(e.Item.FindControl("chkAppprove"), CheckBox)
                Dim chkRejct As CheckBox = CType(e.Item.FindControl("ChkReject"), CheckBox)
                Dim hidTotApp As HtmlInputHidden = CType(e.Item.FindControl("hidTotApp"), HtmlInputHidden)
                Dim hidRejected As HtmlInputHidden = CType(e.Item.FindControl("hidRejected"), HtmlInputHidden)
                ' "0" reads as Not Approved and any other value as "Level n". A rejected order
                ' overrides both with "Rejected".
                If hidTotComp.Value = "0" Then
                    lblStatus.InnerText = "Not Approved"
                Else
                    lblStatus.InnerText = "Level " + hidTotComp.Value
                End If
                If hidRejected.Value = "Y" Then
                    lblStatus.InnerText = "Rejected"
                End If
                ' Without the lower-level right, a user may act only when the order sits exactly
                ' one level below theirs. For example, at user level 3, completed level 1 is
                ' disabled here because 1 < 2, while completed level 2 stays enabled.
                If hidApprRights.Value <> "Y" Then
                    If Val(hidTotComp.Value) < Val(Me.hidUserLevel.Value) - 1 Then
                        chkAppr.Enabled = False
                        chkAppr.CssClass = "clsDisabled"
                        chkRejct.CssClass = "clsDisabled"
                        chkRejct.Enabled = False
                    End If
                End If
                ' An order already at or past the user's level is locked whatever the rights. For
                ' example, at user level 3, completed level 3 is disabled. With an empty user
                ' level, Val gives 0, so every row is locked.
                If Val(hidTotComp.Value) >= Val(Me.hidUserLevel.Value) Then
                    chkAppr.CssClass = "clsDisabled"
                    chkRejct.CssClass = "clsDisabled"
                    chkAppr.Enabled = False
                    chkRejct.Enabled = False
                End If
                ' Rejected orders are always locked, whatever their level.
                If hidRejected.Value = "Y" Then
                    chkAppr.CssClass = "clsDisabled"
                    chkRejct.CssClass = "clsDisabled"
                    chkAppr.Enabled = False
                    chkRejct.Enabled = False
                End If
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub

    <System.Web.Services.WebMethod()> _
    Public Shared Function GetPOTermsonditions(ByVal paramData As Dictionary(Of String, String)) As String

        Dim objGen As New GenFunction
        Dim strExhtml As New StringBuilder

        Try
            Dim strFilter As String = ""
            Dim dtTermData As New DataTable
            strFilter = "POC_SLNO='" + paramData("pocslno").Trim.Replace("'", "''") + "'"
            dtTermData = New PharmacyStoreBLL().GetSavedPOterms(strFilter)
            If Not IsNothing(dtTermData) Then
                If dtTermData.Rows.Count > 0 Then
                    Dim row = dtTermData.Rows(0)
                    strExhtml.AppendLine("<table>")
                    strExhtml.AppendLine("<tr>")
                    strExhtml.AppendLine("<td>Terms & Conditions</td>")
                    ' POC_TEMPLATE is inserted as-is, so any markup stored in the template reaches
                    ' the page as markup.
                    strExhtml.AppendLine("<td>" & row("POC_TEMPLATE").ToString & "</td>")
                    strExhtml.AppendLine("</tr>")
                    strExhtml.AppendLine("</table>")

                End If
            End If

            Return strExhtml.ToString
        Catch ex As Exception
            objGen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return ""
        Finally
        End Try

    End Function

End Class
