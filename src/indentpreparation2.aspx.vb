Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Text
Imports System

Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

Partial Class PharmacyStore_Indent_Preparation2
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Declared but not read or written by any method in this class.
    ''' </summary>
    Dim decimalCount As Decimal
    ''' <summary>
    ''' Shared helper instance for the page. It is used for session checks, date parsing and
    ''' formatting, client script injection and error logging across the event handlers.
    ''' </summary>
    Dim objGenFun As New GenFunction
#Region "Page Load"
    ''' <summary>
    ''' On every request the session is checked first. Everything else runs only on the first GET,
    ''' and on a postback the controls keep their posted values. The first load fills the
    ''' medicine-type list and the default date range, reads store and hospital settings into hidden
    ''' fields for client script, shows the next indent number, and resets the entry grid to an
    ''' empty row set.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            objGenFun.CheckSession()
            If Not IsPostBack Then
                LoadMedicineType()
                ' The default range runs from one month ago to today, both as dd/MM/yyyy in
                ' invariant culture. For example, on 15/06 the range is 15/05 to 15/06.
                If txtDaysFrom.Value.Trim = "" Then
                    txtDaysFrom.Value = DateTime.Now.AddMonths(-1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    txtDaysTo.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                End If
                hidReorderLevel.Value = "I"
                Dim StoreBll As New IndentPreparationBLL

                Dim orderDayDatatable As New DataTable
                ' Store parameters are looked up by the store code kept in
                ' Session("StoreCounter"), the same key every server call on this page uses.
                orderDayDatatable = StoreBll.GetStoreParameters(Session("StoreCounter"))
                If orderDayDatatable.Rows.Count > 0 Then
                    SpnPurchaseDays.InnerText = orderDayDatatable.Rows(0)("PSN_PURISSDAYS")
                    hdnpramQtnbased.Value = orderDayDatatable.Rows(0)("PSC_QUOTBASEDONOFFERITEM")
                Else
                    ' Fallbacks apply when the store has no parameter row: purchase days show 90
                    ' and the quotation flag is "N". That flag is later passed unchanged to
                    ' SaveIndentPreparation.
                    SpnPurchaseDays.InnerText = 90
                    hdnpramQtnbased.Value = "N"
                End If
                Dim issueDatatable As DataTable = New PharmacyStoreBLL().GetStoreParams(Session("StoreCounter"))
                Dim hoParamDatatble As DataTable = New PharmacyStoreBLL().GetInventorySettingsForHospital()
                ' The hidden decimal fields are set only when a hospital settings row exists.
                ' Otherwise they keep their markup values.
                If hoParamDatatble.Rows.Count > 0 Then
                    hdnQtyDecimal.Value = hoParamDatatble.Rows(0)("HON_DECIMAL")
                    ' A null inventory decimal setting falls back to 3 rate decimals.
                    If Not IsDBNull(hoParamDatatble.Rows(0)("HON_INVENTORYDECIMAL")) Then
                        hidrateDecimal.Value = hoParamDatatble.Rows(0)("HON_INVENTORYDECIMAL")
                    Else
                        hidrateDecimal.Value = 3
                    End If
                End If
                Dim inNo As New DataTable
                inNo = StoreBll.FetchIndentNO(Session("StoreCounter"))
                ' Assumes FetchIndentNO returns at least one row. The INNO value is only displayed
                ' here, and the saved indent number comes from the save path.
                indentnumber.Value = inNo.Rows(0)("INNO")
                Datelbl.Value = New GenFunction().GetDateString(DateTime.Now.Date, "dd/MM/yyyy")
                ' Binds the empty grid and clears the hidden indent keys, so the page opens in
                ' new-indent mode.
                DefaultFillRepater()
                btnPrint.Visible = False
            End If
        Catch ex As Exception
            Dim objCommon As New GenFunction
            ' Errors on first load are only logged, and no message is shown to the user.
            objCommon.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try


    End Sub

    ''' <summary>
    ''' Page method called from client script. EnableSession is required because the store code is
    ''' read from the session. Any exception is swallowed and an empty string is returned, so
    ''' callers must treat "" as "no answer".
    ''' </summary>
    <Web.Services.WebMethod(EnableSession:=True)> _
    Public Shared Function CheckItemPendingOrder(ItmCode As String) As String

        Try
            Dim objIndent As New IndentPreparationBLL
            Dim result As String = objIndent.CheckItemPendingOrder(ItmCode, HttpContext.Current.Session("StoreCounter"))
            Return result
        Catch ex As Exception
            Return ""
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Builds an HTML fragment listing the item's quantity on hand per location and outlet, for
    ''' display in a client popup. The item name and text cells are HTML-encoded before insertion.
    ''' No rows, or any exception, yield an empty string.
    ''' </summary>
    <Web.Services.WebMethod()> _
    Public Shared Function StockInLocation(ItmCode As String, ItemName As String) As String
        Try

            Dim objIndent As New IndentPreparationBLL
            Dim dttable As New DataTable
            Dim sbSummary As New StringBuilder
            dttable = objIndent.GetStockInLocation(ItmCode)
            If (dttable.Rows.Count > 0) Then
                sbSummary.Append("<div>")
                sbSummary.Append("<table style='width:100%;'><tr><td>Stock in location details of <b style='color: rgb(255, 255, 255);background-color: #FF6600;padding: 5px;text-shadow: 1px 1px 2px #2F2626;'>" + HttpUtility.HtmlEncode(ItemName) + "</b></td></tr></table>")
                sbSummary.Append("<table style='width:100%;' class='RulledTable'>")
                sbSummary.Append("<tr>")
                sbSummary.Append("<th>Location</th><th>Outlet</th><th style='text-align:right;'>Qty</th>")
                sbSummary.Append("</tr>")
                ' One table row per location record. Null description cells become empty cells
                ' rather than failing the StrConv call.
                For Each row As DataRow In dttable.Rows
                    sbSummary.Append("<tr>")
                    If Not IsDBNull(row("OUC_DESC")) Then
                        sbSummary.Append("<td>" + HttpUtility.HtmlEncode(StrConv(row("OUC_DESC"), VbStrConv.ProperCase)) + "</td>")
                    Else
                        sbSummary.Append("<td></td>")
                    End If
                    ' The column name includes the single quotes exactly as the query returns it,
                    ' so the lookup must keep them.
                    If Not IsDBNull(row("'OUTLET'")) Then
                        sbSummary.Append("<td>" + HttpUtility.HtmlEncode(StrConv(row("'OUTLET'"), VbStrConv.ProperCase)) + "</td>")
                    Else
                        sbSummary.Append("<td></td>")
                    End If
                    ' Quantity uses the pattern "##.00", which always shows two decimals. For
                    ' example, 12.5 renders as "12.50".
                    sbSummary.Append("<td style='text-align: right;'>" + Format(row("ITN_QOH"), "##.00") + "</td>")
                    sbSummary.Append("</tr>")
                Next
                sbSummary.Append("</table>")
                sbSummary.Append("</div>")
            End If
            Return sbSummary.ToString
        Catch ex As Exception
            Return ""
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Page method returning an HTML table of the item's recent purchases. RateRound sets the
    ''' decimals for the rate column, and QtyRound sets them for stock value, quantity and free
    ''' quantity. Both arrive as strings and go through CInt, so a non-numeric value raises an error
    ''' that the catch turns into "".
    ''' </summary>
    <Web.Services.WebMethod()> _
    Public Shared Function lastThreePurchaseDetails(ItmCode As String, ItemName As String, RateRound As String, QtyRound As String) As String
        Try
            Dim objIndent As New IndentPreparationBLL
            Dim dttable As New DataTable
            Dim sbSummary As New StringBuilder
            ' A Nothing result and an empty table both produce an empty string.
            dttable = objIndent.GetlastThreePurchaseDetails(ItmCode)
            If Not IsNothing(dttable) Then
                If (dttable.Rows.Count > 0) Then
                    sbSummary.Append("<div>")
                    sbSummary.Append("<table style='width:100%;'><tr><td>Last 3 Purchase details of <b style='color: rgb(255, 255, 255);background-color: #FF6600;padding: 5px;text-shadow: 1px 1px 2px #2F2626;'>" + HttpUtility.HtmlEncode(ItemName) + "</b></td></tr></table>")
                    sbSummary.Append("<table style='width:100%;' class='RulledTable'>")
                    sbSummary.Append("<tr>")
                    ' Qty and Free each span two columns: a right-aligned number followed by a
                    ' text cell with the purchase type or free type.
                    sbSummary.Append("<th>Doc#</th><th>Bill#</th><th>Pur.Date</th><th>Party</th><th>Batch</th><th style='text-align: right;'>Purch.Rate</th><th style='text-align: right;'>Stock Value</th><th colspan='2' align='center' style='text-align: right;'>Qty</th><th colspan='2' style='text-align: right;'>Free</th>")
                    sbSummary.Append("</tr>")
                    For Each row As DataRow In dttable.Rows
                        sbSummary.Append("<tr>")
                        sbSummary.Append("<td>" & HttpUtility.HtmlEncode(Convert.ToString(row("doc"))) & "</td>")
                        sbSummary.Append("<td>" & HttpUtility.HtmlEncode(Convert.ToString(row("bill"))) & "</td>")
                        ' The purchase date is converted with CDate and has no null check, so a
                        ' null DAY value ends in the catch and the whole fragment is lost.
                        sbSummary.Append("<td>" + CDate(row("DAY")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "</td>")

                        If Not IsDBNull(row("Suplier")) Then
                            sbSummary.Append("<td>" + HttpUtility.HtmlEncode(StrConv(row("Suplier"), VbStrConv.ProperCase)) + "</td>")
                        Else
                            sbSummary.Append("<td></td>")
                        End If
                        sbSummary.Append("<td>" & HttpUtility.HtmlEncode(Convert.ToString(row("itc_batchno"))) & "</td>")
                        If Not IsDBNull(row("rates")) Then
                            ' FormatNumber here uses a leading zero, no parentheses and no digit
                            ' grouping. For example, 1234.5 with RateRound "2" gives "1234.50".
                            sbSummary.Append("<td style='text-align: right;'>" + FormatNumber(Val(row("rates")), CInt(RateRound), TriState.True, TriState.False, TriState.False) + "</td>")
                        Else
                            sbSummary.Append("<td style='text-align: right;'></td>")
                        End If



                        If Not IsDBNull(row("stkvalue")) Then
                            sbSummary.Append("<td style='text-align: right;'>" + FormatNumber(Val(row("stkvalue")), CInt(QtyRound), TriState.True, TriState.False, TriState.False) + "</td>")
                        Else
                            sbSummary.Append("<td style='text-align: right;'></td>")
                        End If

                        If Not IsDBNull(row("qty")) Then
                            sbSummary.Append("<td style='text-align: right;'>" + FormatNumber(Val(row("qty")), CInt(QtyRound), TriState.True, TriState.False, TriState.False) + "</td>")
                        Else
                            sbSummary.Append("<td style='text-align: right;'></td>")
                        End If



                        ' Text cell paired with the quantity column, filling the second half of
                        ' the two-column Qty header.
                        sbSummary.Append("<td>" & HttpUtility.HtmlEncode(Convert.ToString(row("purchtype"))) & "</td>")

                        If Not IsDBNull(row("free")) Then
                            sbSummary.Append("<td style='text-align: right;'>" + FormatNumber(Val(row("free")), CInt(QtyRound), TriState.True, TriState.False, TriState.False) + "</td>")
                        Else
                            sbSummary.Append("<td style='text-align: right;'></td>")
                        End If

                        ' Text cell paired with the free quantity, filling the second half of the
                        ' two-column Free header.
                        sbSummary.Append("<td>" & HttpUtility.HtmlEncode(Convert.ToString(row("freetype"))) & "</td>")
                        sbSummary.Append("</tr>")
                    Next
                    sbSummary.Append("</table>")
                    sbSummary.Append("</div>")
                End If
            End If
            Return sbSummary.ToString
        Catch ex As Exception
            Return ""
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Page method showing purchased against issued quantity for the item in the current store. The
    ''' days argument appears only in the caption text. The BLL call receives just the item code and
    ''' the session store, so the period comes from the data layer.
    ''' </summary>
    <Web.Services.WebMethod(EnableSession:=True)> _
    Public Shared Function LastXDaysDetaisl(ItmCode As String, ItemName As String, days As String, RateRound As String, QtyRound As String) As String
        Try

            Dim objIndent As New IndentPreparationBLL
            Dim dttable As New DataTable
            Dim sbSummary As New StringBuilder
            ' Requires session access, which is why the attribute enables it, because the store
            ' code comes from Session("StoreCounter").
            dttable = objIndent.GetlastParamDayspurchasenadIssuedQuty(ItmCode, HttpContext.Current.Session("StoreCounter"))
            If Not IsNothing(dttable) Then
                If (dttable.Rows.Count > 0) Then

                    sbSummary.Append("<div>")
                    ' days and ItemName are HTML-encoded because both come straight from the
                    ' client call.
                    sbSummary.Append("<table style='width:100%;'><tr><td>Last " & HttpUtility.HtmlEncode(days) & " days Purchased and Issued qty  of <b style='color: rgb(255, 255, 255);background-color: #FF6600;padding: 5px;text-shadow: 1px 1px 2px #2F2626;'>" + HttpUtility.HtmlEncode(ItemName) + "</b></td></tr></table>")
                    sbSummary.Append("<table style='width:100%;' class='RulledTable'>")
                    sbSummary.Append("<tr>")
                    sbSummary.Append("<th style='text-align: center;'>Purchased Qty</th><th  style='text-align: center;'>Issued Qty</th>")
                    sbSummary.Append("</tr>")
                    For Each row As DataRow In dttable.Rows
                        sbSummary.Append("<tr>")

                        If Not IsDBNull(row("purchase")) Then
                            sbSummary.Append("<td style='text-align: center;'>" + FormatNumber(Val(row("purchase")), CInt(QtyRound), TriState.True, TriState.False, TriState.False) + "</td>")
                        Else
                            sbSummary.Append("<td style='text-align: center;'></td>")
                        End If

                        If Not IsDBNull(row("issued")) Then
                            sbSummary.Append("<td style='text-align: center;'>" + FormatNumber(Val(row("issued")), CInt(QtyRound), TriState.True, TriState.False, TriState.False) + "</td>")
                        Else
                            sbSummary.Append("<td style='text-align: center;'></td>")
                        End If

                        sbSummary.Append("</tr>")
                    Next
                    sbSummary.Append("</table>")
                    sbSummary.Append("</div>")

                End If
            End If
            Return sbSummary.ToString
        Catch ex As Exception
            Return ""
        Finally

        End Try
    End Function
#End Region

    ''' <summary>
    ''' Resets the entry screen to a new, empty indent. It binds a schema-only table so the repeater
    ''' renders just its header and footer, puts today's date in the footer, clears the hidden
    ''' indent keys that mark an edit, and shows the next indent number. TypeChange, ClearData and
    ''' the cancel handler reuse it.
    ''' </summary>
    Private Sub DefaultFillRepater()
        Dim OrderTable As New DataTable
        Dim objFun As New GenFunction
        ' Column names must match the binding expressions used in the repeater template, because
        ' the template reads them when rows exist.
        OrderTable.Columns.Add("Sl")
        OrderTable.Columns.Add("VSl")
        OrderTable.Columns.Add("Item")
        OrderTable.Columns.Add("Itemcode")
        OrderTable.Columns.Add("supcode")
        OrderTable.Columns.Add("Quantity")
        OrderTable.Columns.Add("store_stk")
        OrderTable.Columns.Add("Loc_stock")
        OrderTable.Columns.Add("Date")
        OrderTable.Columns.Add("Unit")
        OrderTable.Columns.Add("Supplier")
        OrderTable.Columns.Add("Saved")
        OrderTable.Columns.Add("Removed")
        OrderTable.Columns.Add("ITN_SLNO")
        OrderTable.Columns.Add("DISPER")
        RptAddItems.DataSource = OrderTable
        RptAddItems.DataBind()
        ' With an empty source the item count is 0, so this branch always hides the item search
        ' area on this path.
        If RptAddItems.Items.Count > 0 Then
            divItemSearch.Style.Remove("display")
        Else
            divItemSearch.Style.Add("display", "none")
        End If
        ' The repeater's last control is the footer item. FindControl on its first child resolves
        ' inside that item, and this footer lookup pattern recurs throughout the page.
        CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("txtDate"), HtmlInputText).Value = New GenFunction().GetDateString(DateTime.Now.Date, "dd/MM/yyyy")
        ' Blank hidInSlno and hidIndentNo are what btSave_Click sends as IN_NO and INC_SLNO, so a
        ' save after this reset is a new indent. BtnTepDelete also refuses to act while hidInSlno
        ' is blank.
        hidInSlno.Value = ""
        hidIndentNo.Value = ""
        hidReorderLevel.Value = ""
        txtDate.Value = objGenFun.GetDateString(DateTime.Now.Date, "dd/MM/yyyy")
        Dim inNo As New DataTable
        ' Assumes FetchIndentNO returns a row for the current store.
        inNo = New IndentPreparationBLL().FetchIndentNO(Session("StoreCounter"))
        indentnumber.Value = inNo.Rows(0)("INNO")
        txtIndentNo.Value = ""
        txtRemarks.Value = ""
        ' Presets the list screen's type filter to "S".
        CmbType.SelectedValue = "S"
        btSave.Enabled = True
    End Sub
    ''' <summary>
    ''' Handles AddRow, EditRow, DeleteRow and ClearTxt from the entry grid. The grid has no
    ''' server-side row store, so AddRow and DeleteRow rebuild a DataTable from the posted value of
    ''' every item, change it, and rebind. Rows are never dropped: deleting sets Removed to 1 and
    ''' hides the row, so the save can send the removal. Edit loads a row into the footer inputs,
    ''' and the following AddRow writes it back in place. The visible serial numbers are recomputed
    ''' at the end.
    ''' </summary>
    Protected Sub RptAddItems_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs) Handles RptAddItems.ItemCommand
        Try
            Dim SaveItemTable As Boolean = False
            Dim SaveItemTable1 As New DataTable
            Dim No As Integer = 0
            Dim i As Integer = 0
            Dim V As Integer = 0
            Dim count As Integer = 0
            Dim RemoveItem As Integer = 0


            Dim obj As New GenFunction
            ' This schema has more columns than the one in DefaultFillRepater, because rebuilt
            ' rows also carry combination, manufacturer, doctor, rate, sales, free, strip,
            ' discount and MRP values.
            SaveItemTable1.Columns.Add("VSl")
            SaveItemTable1.Columns.Add("Sl")
            SaveItemTable1.Columns.Add("Item")
            SaveItemTable1.Columns.Add("Itemcode")
            SaveItemTable1.Columns.Add("store_stk")
            SaveItemTable1.Columns.Add("Loc_stock")
            SaveItemTable1.Columns.Add("supcode")
            SaveItemTable1.Columns.Add("Quantity")
            SaveItemTable1.Columns.Add("Date")
            SaveItemTable1.Columns.Add("Unit")
            SaveItemTable1.Columns.Add("Supplier")
            SaveItemTable1.Columns.Add("Saved")
            SaveItemTable1.Columns.Add("Removed")
            SaveItemTable1.Columns.Add("ITN_SLNO")
            SaveItemTable1.Columns.Add("CMC_DESC")
            SaveItemTable1.Columns.Add("MFC_DESC")
            SaveItemTable1.Columns.Add("DOC_NAME")
            SaveItemTable1.Columns.Add("Value")
            SaveItemTable1.Columns.Add("saleqty")
            SaveItemTable1.Columns.Add("Free_qty")
            SaveItemTable1.Columns.Add("ITN_STRIP")
            SaveItemTable1.Columns.Add("Itn_Prate")
            SaveItemTable1.Columns.Add("DO_CODE")
            SaveItemTable1.Columns.Add("DISPER")
            SaveItemTable1.Columns.Add("ITN_ORIGINALMRP")

            Dim keepnewrow As Integer = 0

            Select Case e.CommandName
                Case "AddRow"
                    Dim footeritem As System.Web.UI.Control
                    ' The footer holds the entry inputs for a new row, or for the row being
                    ' edited.
                    footeritem = RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0)
                    If CType(footeritem.FindControl("TxtItem"), HtmlInputText).Value = "" Then
                        obj.RunScript(Me, "ShowError('Warning','Item Name cannot be blank');", False)
                        CType(footeritem.FindControl("TxtItem"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    ' Val reads only leading digits, so blank or non-numeric input gives 0 and is
                    ' rejected. For example, "5" passes, while "" and "abc" fail.
                    If Val(CType(footeritem.FindControl("TxtQty"), HtmlInputText).Value) <= 0 Then
                        obj.RunScript(Me, "ShowError('Warning','Quantity cannot be blank');", False)
                        CType(footeritem.FindControl("TxtQty"), HtmlInputText).Focus()

                        Exit Sub
                    End If
                    ' Also relies on Val reading leading digits: "05/06/2024" yields 5 and passes,
                    ' while a blank date yields 0 and is rejected.
                    If Val(CType(footeritem.FindControl("txtDate"), HtmlInputText).Value) <= 0 Then
                        obj.RunScript(Me, "ShowError('Warning','Date cannot be blank');", False)
                        CType(footeritem.FindControl("txtDate"), HtmlInputText).Focus()

                        Exit Sub
                    End If
                    footeritem = Nothing

                    With RptAddItems
                        SaveItemTable1.Clear()

                        ' Each posted item, removed ones included, is copied into a new row. Sl is
                        ' the position (1, 2, 3, ...), and VSl is the running count of non-removed
                        ' rows. For example, Removed flags 0,1,0 give VSl values 1,1,2.
                        For i1 As Integer = 0 To RptAddItems.Items.Count - 1
                            Dim NewRow As DataRow = SaveItemTable1.NewRow
                            No = No + 1
                            NewRow("Sl") = No
                            If CType(.Items(i1).FindControl("hidRemoved"), HtmlInputHidden).Value <> "1" Then
                                count = count + 1
                            End If
                            NewRow("VSl") = count
                            NewRow("Item") = CType(.Items(i1).FindControl("TxtItembind"), HtmlInputText).Value
                            NewRow("Itemcode") = CType(.Items(i1).FindControl("TxtItembindhidden"), HtmlInputHidden).Value
                            NewRow("supcode") = CType(.Items(i1).FindControl("txtSupplierbindhidden"), HtmlInputHidden).Value
                            NewRow("Quantity") = CType(.Items(i1).FindControl("TxtQtybind"), HtmlInputText).Value
                            NewRow("store_stk") = CType(.Items(i1).FindControl("txtstrstockbind"), HtmlInputText).Value
                            NewRow("Loc_stock") = CType(.Items(i1).FindControl("txtlocstockbind"), HtmlInputText).Value
                            Dim InDate As Date
                            ' A blank date is stored as Date.MinValue so the Date column is never
                            ' left unset.
                            If CType(.Items(i1).FindControl("txtDatebind"), HtmlInputText).Value.Trim.Length > 0 Then
                                If Not objGenFun.ConvertToDate(CType(.Items(i1).FindControl("txtDatebind"), HtmlInputText).Value.Trim, InDate, "dd/MM/yyyy") Then
                                    NewRow("Date") = Date.MinValue
                                End If
                                NewRow("Date") = InDate
                            Else
                                NewRow("Date") = Date.MinValue
                            End If

                            NewRow("Unit") = CType(.Items(i1).FindControl("txtUnitbind"), HtmlInputText).Value
                            NewRow("Supplier") = CType(.Items(i1).FindControl("txtSupplierbind"), HtmlInputText).Value

                            NewRow("Saved") = CType(.Items(i1).FindControl("HidSaved"), HtmlInputHidden).Value
                            NewRow("Removed") = CType(.Items(i1).FindControl("hidRemoved"), HtmlInputHidden).Value
                            NewRow("ITN_SLNO") = CType(.Items(i1).FindControl("hidItnSlno"), HtmlInputHidden).Value
                            NewRow("ITN_STRIP") = CType(.Items(i1).FindControl("hiditnstrip"), HtmlInputHidden).Value
                            NewRow("CMC_DESC") = CType(.Items(i1).FindControl("txtCombbind"), HtmlInputText).Value
                            NewRow("MFC_DESC") = CType(.Items(i1).FindControl("txtManufbind"), HtmlInputText).Value
                            NewRow("DOC_NAME") = CType(.Items(i1).FindControl("txtdocnamebind"), HtmlInputText).Value
                            NewRow("Free_qty") = CType(.Items(i1).FindControl("TxtFQtybind"), HtmlInputText).Value

                            NewRow("Itn_Prate") = CType(.Items(i1).FindControl("TxtRatebind"), HtmlInputText).Value
                            NewRow("saleqty") = CType(.Items(i1).FindControl("TxtSalesbind"), HtmlInputText).Value
                            NewRow("DO_CODE") = CType(.Items(i1).FindControl("hiddocode"), HtmlInputHidden).Value
                            ' Val turns a blank or non-numeric discount or MRP into 0 instead of
                            ' raising an error.
                            NewRow("DISPER") = Val(CType(.Items(i1).FindControl("txtDiscPerBind"), HtmlInputText).Value)
                            NewRow("ITN_ORIGINALMRP") = Val(CType(.Items(i1).FindControl("txtMrpBind"), HtmlInputText).Value)

                            SaveItemTable1.Rows.Add(NewRow)

                        Next

                    End With
                    Dim footer As System.Web.UI.Control
                    footer = RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0)
                    ' The duplicate check skips edit mode ("E"), because the edited item is
                    ' already in the table. It also ignores removed rows, so an item deleted
                    ' earlier can be added again.
                    Dim ItemCode As String = CType(footer.FindControl("TxtItemhidden"), HtmlInputHidden).Value.Trim
                    'checkDuplicate item in repeater
                    If hdnMode.Value.Trim <> "E" And SaveItemTable1.Select("Itemcode='" & ItemCode & "' and Removed <> 1").Count > 0 Then
                        obj.RunScript(Me, "ShowError('Warning','Item duplicate ');", False)
                        CType(footer.FindControl("TxtItem"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    ' The new row takes the next position after the rebuilt rows. For example,
                    ' with 4 posted items it gets Sl 5.
                    Dim NewRow1 As DataRow = SaveItemTable1.NewRow
                    NewRow1("Sl") = No + 1
                    ' In edit mode, footerslno holds the Sl of the row loaded by EditRow. That
                    ' existing row object is reused so the footer values overwrite it in place.
                    ' RemoveItem = 1 marks this edit-in-place case, not a deletion. hdnMode is
                    ' reset so the next AddRow is a plain add again.
                    If SaveItemTable1.Select("Sl='" & CType(footer.FindControl("footerslno"), HtmlInputHidden).Value & "'").Count <> 0 And hdnMode.Value = "E" Then
                        hdnMode.Value = "0"
                        RemoveItem = 1
                        NewRow1 = SaveItemTable1.Select("Sl='" & CType(footer.FindControl("footerslno"), HtmlInputHidden).Value & "'").FirstOrDefault()
                    Else
                        NewRow1("Sl") = No + 1
                    End If
                    NewRow1("Item") = CType(footer.FindControl("TxtItem"), HtmlInputText).Value
                    NewRow1("Itemcode") = CType(footer.FindControl("TxtItemhidden"), HtmlInputHidden).Value



                    NewRow1("supcode") = CType(footer.FindControl("txtSupplierhidden"), HtmlInputHidden).Value

                    NewRow1("Quantity") = CType(footer.FindControl("TxtQty"), HtmlInputText).Value
                    NewRow1("store_stk") = CType(footer.FindControl("Txtstrstock"), HtmlInputText).Value
                    NewRow1("Loc_stock") = CType(footer.FindControl("Txtlocstock"), HtmlInputText).Value

                    Dim FooterInDate As Date
                    If CType(footer.FindControl("txtDate"), HtmlInputText).Value.Trim.Length > 0 Then
                        If Not objGenFun.ConvertToDate(CType(footer.FindControl("txtDate"), HtmlInputText).Value.Trim, FooterInDate, "dd/MM/yyyy") Then
                            NewRow1("Date") = Date.MinValue
                        End If
                        NewRow1("Date") = FooterInDate
                    Else
                        NewRow1("Date") = Date.MinValue
                    End If

                    NewRow1("Unit") = CType(footer.FindControl("txtUnit"), HtmlInputText).Value
                    NewRow1("Supplier") = CType(footer.FindControl("txtSupplier"), HtmlInputText).Value

                    NewRow1("CMC_DESC") = CType(footer.FindControl("txtComb"), HtmlInputText).Value
                    NewRow1("MFC_DESC") = CType(footer.FindControl("txtManuf"), HtmlInputText).Value
                    NewRow1("DOC_NAME") = CType(footer.FindControl("txtdocname"), HtmlInputText).Value
                    NewRow1("Free_qty") = CType(footer.FindControl("TxtFQty"), HtmlInputText).Value
                    NewRow1("ITN_STRIP") = CType(footer.FindControl("hiditnstrip"), HtmlInputHidden).Value

                    NewRow1("Itn_Prate") = CType(footer.FindControl("TxtRate"), HtmlInputText).Value
                    NewRow1("saleqty") = CType(footer.FindControl("TxtSales"), HtmlInputText).Value

                    NewRow1("DO_CODE") = CType(footer.FindControl("hiddocode"), HtmlInputHidden).Value
                    NewRow1("DISPER") = Val(CType(footer.FindControl("txtDiscPer"), HtmlInputText).Value)
                    NewRow1("ITN_ORIGINALMRP") = Val(CType(footer.FindControl("txtMrp"), HtmlInputText).Value)

                    ' Only a genuinely new row is appended. It gets Saved 0 and Removed 0, and
                    ' ITN_SLNO is computed after the append. For example, 4 existing rows plus
                    ' this one gives a count of 5, so ITN_SLNO becomes 6.
                    If RemoveItem <> 1 Then
                        SaveItemTable1.Rows.Add(NewRow1)

                        NewRow1("ITN_SLNO") = SaveItemTable1.Rows.Count + 1
                        NewRow1("Saved") = 0
                        NewRow1("Removed") = 0

                    Else
                        ' An edited row keeps the keys and flags copied into the footer by
                        ' EditRow, so its saved state is preserved.
                        NewRow1("ITN_SLNO") = CType(footer.FindControl("hidItnSlno"), HtmlInputHidden).Value
                        NewRow1("Saved") = CType(footer.FindControl("HidSaved"), HtmlInputHidden).Value
                        NewRow1("Removed") = CType(footer.FindControl("hidRemoved"), HtmlInputHidden).Value
                    End If
                    ' Adjusts the running visible count for the footer row. A non-removed footer
                    ' adds one more visible row.
                    If CType(footer.FindControl("hidRemoved"), HtmlInputHidden).Value <> "1" Then
                        count = count + 1
                    Else
                        count = count - 1
                    End If

                    NewRow1("VSl") = count
                    footer = Nothing

                    ' Marks all rows unchanged before binding. Nothing downstream reads the row
                    ' state, so this only tidies the table.
                    SaveItemTable1.AcceptChanges()

                    ' Rebinding recreates every item from the table, including Removed rows, which
                    ' ItemDataBound then hides.
                    RptAddItems.DataSource = SaveItemTable1
                    RptAddItems.DataBind()
                    If RptAddItems.Items.Count > 0 Then
                        divItemSearch.Style.Remove("display")
                    Else
                        divItemSearch.Style.Add("display", "none")
                    End If
                    ' Rebinding rebuilds the footer, so its date is reset to today and the item
                    ' box is re-enabled after an edit disabled it.
                    CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("txtDate"), HtmlInputText).Value = New GenFunction().GetDateString(DateTime.Now.Date, "dd/MM/yyyy")
                    CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("TxtItem"), HtmlInputText).Disabled = False
                    ' After an edit, hidLastedititem holds the edited Sl, and client script
                    ' scrolls to and highlights that row. Otherwise focus returns to the footer
                    ' item box for the next entry.
                    If Val(Trim(hidLastedititem.Value)) > 0 Then
                        obj.RunScript(Me, "highlightEditedRow();", True)
                    Else
                        RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("TxtItem").Focus()
                    End If


                Case "EditRow"
                    ' Edit mode "E" is what makes the next AddRow skip the duplicate check and
                    ' update the row in place.
                    hdnMode.Value = "E"


                    With RptAddItems
                        SaveItemTable1.Clear()
                        Dim i2 As Integer = 0
                        For i1 As Integer = 0 To RptAddItems.Items.Count - 1

                            ' The command argument is matched against each item's slnohidden
                            ' value. Only the matching row's values are copied into the footer,
                            ' and the grid is not rebound on this path.
                            If e.CommandArgument = CType(.Items(i1).FindControl("slnohidden"), HtmlInputHidden).Value Then

                                ' Remembered so the next AddRow can highlight the edited row.
                                hidLastedititem.Value = e.CommandArgument
                                Dim footer As System.Web.UI.Control
                                footer = RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0)
                                ' footerslno carries the edited row's Sl to AddRow, which uses it
                                ' to find the row to overwrite.
                                CType(footer.FindControl("footerslno"), HtmlInputHidden).Value = CType(.Items(i1).FindControl("slnohidden"), HtmlInputHidden).Value

                                CType(footer.FindControl("TxtItem"), HtmlInputText).Value = CType(.Items(i1).FindControl("TxtItembind"), HtmlInputText).Value

                                CType(footer.FindControl("TxtItemhidden"), HtmlInputHidden).Value = CType(.Items(i1).FindControl("TxtItembindhidden"), HtmlInputHidden).Value


                                CType(footer.FindControl("txtSupplierhidden"), HtmlInputHidden).Value = CType(.Items(i1).FindControl("txtSupplierbindhidden"), HtmlInputHidden).Value

                                CType(footer.FindControl("TxtQty"), HtmlInputText).Value = CType(.Items(i1).FindControl("TxtQtybind"), HtmlInputText).Value
                                CType(footer.FindControl("Txtstrstock"), HtmlInputText).Value = CType(.Items(i1).FindControl("txtstrstockbind"), HtmlInputText).Value
                                CType(footer.FindControl("Txtlocstock"), HtmlInputText).Value = CType(.Items(i1).FindControl("txtlocstockbind"), HtmlInputText).Value
                                CType(footer.FindControl("txtDate"), HtmlInputText).Value = CType(.Items(i1).FindControl("txtDatebind"), HtmlInputText).Value

                                CType(footer.FindControl("txtUnit"), HtmlInputText).Value = CType(.Items(i1).FindControl("txtUnitbind"), HtmlInputText).Value
                                CType(footer.FindControl("txtSupplier"), HtmlInputText).Value = CType(.Items(i1).FindControl("txtSupplierbind"), HtmlInputText).Value
                                CType(footer.FindControl("hidItnSlno"), HtmlInputHidden).Value = CType(.Items(i1).FindControl("hidItnSlno"), HtmlInputHidden).Value
                                CType(footer.FindControl("hiditnstrip"), HtmlInputHidden).Value = CType(.Items(i1).FindControl("hiditnstrip"), HtmlInputHidden).Value
                                ' The item itself cannot be changed while editing. Only quantities
                                ' and the other fields can, and AddRow re-enables the box after
                                ' rebinding.
                                CType(footer.FindControl("TxtItem"), HtmlInputText).Disabled = True
                                CType(footer.FindControl("txtComb"), HtmlInputText).Value = CType(.Items(i1).FindControl("txtCombbind"), HtmlInputText).Value
                                CType(footer.FindControl("txtManuf"), HtmlInputText).Value = CType(.Items(i1).FindControl("txtManufbind"), HtmlInputText).Value
                                CType(footer.FindControl("txtdocname"), HtmlInputText).Value = CType(.Items(i1).FindControl("txtdocnamebind"), HtmlInputText).Value
                                CType(footer.FindControl("TxtFQty"), HtmlInputText).Value = CType(.Items(i1).FindControl("TxtFQtybind"), HtmlInputText).Value
                                CType(footer.FindControl("TxtRate"), HtmlInputText).Value = CType(.Items(i1).FindControl("TxtRatebind"), HtmlInputText).Value
                                CType(footer.FindControl("TxtSales"), HtmlInputText).Value = CType(.Items(i1).FindControl("TxtSalesbind"), HtmlInputText).Value
                                CType(footer.FindControl("hiddocode"), HtmlInputHidden).Value = CType(.Items(i1).FindControl("hiddocode"), HtmlInputHidden).Value
                                CType(footer.FindControl("HidSaved"), HtmlInputHidden).Value = CType(.Items(i1).FindControl("HidSaved"), HtmlInputHidden).Value
                                CType(footer.FindControl("hidRemoved"), HtmlInputHidden).Value = CType(.Items(i1).FindControl("hidRemoved"), HtmlInputHidden).Value

                                CType(footer.FindControl("txtDiscPer"), HtmlInputText).Value = CType(.Items(i1).FindControl("txtDiscPerBind"), HtmlInputText).Value
                                CType(footer.FindControl("txtMrp"), HtmlInputText).Value = CType(.Items(i1).FindControl("txtMrpBind"), HtmlInputText).Value
                                CType(footer.FindControl("TxtQty"), HtmlInputText).Focus()
                                footer = Nothing
                            End If

                        Next
                    End With

                ' Rebuilds the table from the posted items, marks the row whose slnohidden matches
                ' the argument as Removed = 1, and rebinds. The row stays in the table so its
                ' removal reaches the save.
                Case "DeleteRow"
                    With RptAddItems
                        SaveItemTable1.Clear()
                        For i1 As Integer = 0 To RptAddItems.Items.Count - 1
                            Dim NewRow As DataRow = SaveItemTable1.NewRow
                            No = No + 1
                            NewRow("Sl") = No
                            NewRow("Item") = CType(.Items(i1).FindControl("TxtItembind"), HtmlInputText).Value
                            NewRow("Itemcode") = CType(.Items(i1).FindControl("TxtItembindhidden"), HtmlInputHidden).Value
                            NewRow("supcode") = CType(.Items(i1).FindControl("txtSupplierbindhidden"), HtmlInputHidden).Value

                            NewRow("Quantity") = CType(.Items(i1).FindControl("TxtQtybind"), HtmlInputText).Value
                            NewRow("store_stk") = CType(.Items(i1).FindControl("txtstrstockbind"), HtmlInputText).Value
                            NewRow("Loc_stock") = CType(.Items(i1).FindControl("txtlocstockbind"), HtmlInputText).Value

                            Dim InDate As Date
                            If CType(.Items(i1).FindControl("txtDatebind"), HtmlInputText).Value.Trim.Length > 0 Then
                                If Not objGenFun.ConvertToDate(CType(.Items(i1).FindControl("txtDatebind"), HtmlInputText).Value.Trim, InDate, "dd/MM/yyyy") Then
                                    NewRow("Date") = Date.MinValue
                                End If
                                NewRow("Date") = InDate
                            Else
                                NewRow("Date") = Date.MinValue
                            End If
                            NewRow("Unit") = CType(.Items(i1).FindControl("txtUnitbind"), HtmlInputText).Value
                            NewRow("Supplier") = CType(.Items(i1).FindControl("txtSupplierbind"), HtmlInputText).Value
                            NewRow("Saved") = CType(.Items(i1).FindControl("HidSaved"), HtmlInputHidden).Value
                            NewRow("ITN_SLNO") = CType(.Items(i1).FindControl("hidItnSlno"), HtmlInputHidden).Value
                            NewRow("ITN_STRIP") = CType(.Items(i1).FindControl("hiditnstrip"), HtmlInputHidden).Value
                            NewRow("CMC_DESC") = CType(.Items(i1).FindControl("txtCombbind"), HtmlInputText).Value
                            NewRow("MFC_DESC") = CType(.Items(i1).FindControl("txtManufbind"), HtmlInputText).Value
                            NewRow("DOC_NAME") = CType(.Items(i1).FindControl("txtdocnamebind"), HtmlInputText).Value
                            NewRow("Free_qty") = CType(.Items(i1).FindControl("TxtFQtybind"), HtmlInputText).Value
                            NewRow("Itn_Prate") = CType(.Items(i1).FindControl("TxtRatebind"), HtmlInputText).Value
                            NewRow("saleqty") = CType(.Items(i1).FindControl("TxtSalesbind"), HtmlInputText).Value
                            NewRow("DO_CODE") = CType(.Items(i1).FindControl("hiddocode"), HtmlInputHidden).Value
                            NewRow("Saved") = CType(.Items(i1).FindControl("HidSaved"), HtmlInputHidden).Value
                            ' The command argument and the hidden value are compared as loosely
                            ' typed values, so "3" matches "3".
                            If e.CommandArgument = CType(.Items(i1).FindControl("slnohidden"), HtmlInputHidden).Value Then
                                NewRow("Removed") = 1
                                ' Unless the last item was deleted, hidLastedititem is set to the
                                ' following Sl so client script can move to it. For example,
                                ' deleting row 2 of 5 stores 3.
                                If e.CommandArgument <> RptAddItems.Items.Count Then
                                    hidLastedititem.Value = Val(CType(.Items(i1).FindControl("slnohidden"), HtmlInputHidden).Value) + 1
                                End If

                            Else
                                NewRow("Removed") = CType(.Items(i1).FindControl("hidRemoved"), HtmlInputHidden).Value

                            End If
                            NewRow("DISPER") = Val(CType(.Items(i1).FindControl("txtDiscPerBind"), HtmlInputText).Value)
                            NewRow("ITN_ORIGINALMRP") = Val(CType(.Items(i1).FindControl("txtMrpBind"), HtmlInputText).Value)
                            ' V reads the removed flag as posted, before this delete.
                            ' repeaterSlnoSet renumbers the visible rows after binding anyway.
                            If CType(.Items(i1).FindControl("hidRemoved"), HtmlInputHidden).Value <> "1" Then
                                V = V + 1
                            Else

                                V = V - 1
                            End If

                            NewRow("VSl") = V
                            SaveItemTable1.Rows.Add(NewRow)

                        Next

                    End With
                    SaveItemTable1.AcceptChanges()

                    RptAddItems.DataSource = SaveItemTable1
                    RptAddItems.DataBind()
                    If RptAddItems.Items.Count > 0 Then
                        divItemSearch.Style.Remove("display")
                    Else
                        divItemSearch.Style.Add("display", "none")
                    End If
                    CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("txtDate"), HtmlInputText).Value = New GenFunction().GetDateString(DateTime.Now.Date, "dd/MM/yyyy")
                    ' movetodeletedrow runs only when a next-row position was stored. Otherwise
                    ' focus goes to the footer item box.
                    If Val(Trim(hidLastedititem.Value)) > 0 Then
                        obj.RunScript(Me, "movetodeletedrow();", True)
                    Else
                        RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("TxtItem").Focus()
                    End If

                ' Empties the footer inputs without touching the grid rows. Quantity and both
                ' stock fields reset to "0", and the rest reset to blank.
                Case "ClearTxt"

                    Dim footer As System.Web.UI.Control
                    footer = RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0)

                    CType(footer.FindControl("TxtItem"), HtmlInputText).Value = ""
                    CType(footer.FindControl("TxtItemhidden"), HtmlInputHidden).Value = ""
                    CType(footer.FindControl("txtSupplierhidden"), HtmlInputHidden).Value = ""
                    CType(footer.FindControl("TxtQty"), HtmlInputText).Value = "0"
                    CType(footer.FindControl("Txtlocstock"), HtmlInputText).Value = "0"
                    CType(footer.FindControl("Txtstrstock"), HtmlInputText).Value = "0"


                    CType(footer.FindControl("txtUnit"), HtmlInputText).Value = ""
                    CType(footer.FindControl("txtSupplier"), HtmlInputText).Value = ""
                    CType(footer.FindControl("hidItnSlno"), HtmlInputHidden).Value = ""
                    CType(footer.FindControl("hiditnstrip"), HtmlInputHidden).Value = ""
                    CType(footer.FindControl("txtComb"), HtmlInputText).Value = ""
                    CType(footer.FindControl("txtManuf"), HtmlInputText).Value = ""
                    CType(footer.FindControl("txtdocname"), HtmlInputText).Value = ""
                    CType(footer.FindControl("TxtFQty"), HtmlInputText).Value = ""
                    CType(footer.FindControl("TxtRate"), HtmlInputText).Value = ""
                    CType(footer.FindControl("TxtSales"), HtmlInputText).Value = ""
                    CType(footer.FindControl("hiddocode"), HtmlInputHidden).Value = ""

                    footer = Nothing

            End Select


            ' Runs after every command, so the visible serial numbers stay contiguous after any
            ' change.
            repeaterSlnoSet()


        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to Add/Edit items ');", True)
        End Try


    End Sub
    ''' <summary>
    ''' Writes 1..n into txtSlno for non-removed items in grid order, and leaves removed items
    ''' unnumbered. For example, Removed flags 0,1,0,0 give numbers 1, -, 2, 3.
    ''' </summary>
    Private Sub repeaterSlnoSet()
        Dim No As Integer = 0
        For i1 As Integer = 0 To RptAddItems.Items.Count - 1
            If CType(RptAddItems.Items(i1).FindControl("hidRemoved"), HtmlInputHidden).Value <> "1" Then
                No = No + 1
                CType(RptAddItems.Items(i1).FindControl("txtSlno"), HtmlInputText).Value = No
            End If
        Next
    End Sub
    ''' <summary>
    ''' Shapes the grid's columns for the selected indent type. For type "H", extra stock, value,
    ''' free, rate and sales cells are shown by removing their display:none style, and widths are
    ''' adjusted. For every other type, the value, rate and sales cells are hidden. The header,
    ''' footer and data rows are handled the same way so the columns line up.
    ''' </summary>
    Protected Sub RptAddItems_ItemDataBound(ByVal sender As Object, ByVal e As RepeaterItemEventArgs) Handles RptAddItems.ItemDataBound

        If e.Item.ItemType = ListItemType.Header Then

            ' Every type other than "H" shares one reduced layout, including "R", "S" and no
            ' selection.
            If IndentTypeDdl.SelectedValue <> "H" Then
                CType(e.Item.FindControl("thValue"), HtmlTableCell).Style.Add("display", "none")
                CType(e.Item.FindControl("thRate"), HtmlTableCell).Style.Add("display", "none")
                CType(e.Item.FindControl("thSales"), HtmlTableCell).Style.Add("display", "none")


                CType(e.Item.FindControl("thitem"), HtmlTableCell).Attributes.Add("class", "clsitem1")
                CType(e.Item.FindControl("thitem"), HtmlTableCell).Style.Add("width", "18% !important")
            Else
                CType(e.Item.FindControl("thcomb"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("thmanuf"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("thdoc"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("thstorestk"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("thlocstock"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("thValue"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("thFree"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("thRate"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("thSales"), HtmlTableCell).Style.Remove("display")


                CType(e.Item.FindControl("thitem"), HtmlTableCell).Style.Add("width", "35%")

                CType(e.Item.FindControl("thitem"), HtmlTableCell).Attributes.Add("class", "clsitem2")
                CType(e.Item.FindControl("thsup"), HtmlTableCell).Style.Add("width", "8%")
                CType(e.Item.FindControl("thqty"), HtmlTableCell).Style.Add("width", "5%")
                CType(e.Item.FindControl("thDate"), HtmlTableCell).Style.Add("width", "5%")
                CType(e.Item.FindControl("thunit"), HtmlTableCell).Style.Add("width", "5%")
            End If

        End If
        ' The footer entry cells must match the header's visible columns, or the entry row
        ' misaligns.
        If e.Item.ItemType = ListItemType.Footer Then



            If IndentTypeDdl.SelectedValue <> "H" Then
                CType(e.Item.FindControl("tddValue"), HtmlTableCell).Style.Add("display", "none")

                CType(e.Item.FindControl("tddRate"), HtmlTableCell).Style.Add("display", "none")

                CType(e.Item.FindControl("tddSales"), HtmlTableCell).Style.Add("display", "none")


                CType(e.Item.FindControl("tdditem"), HtmlTableCell).Style.Add("width", "20% !important")


            Else
                CType(e.Item.FindControl("tddcomb"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tddmanuf"), HtmlTableCell).Style.Remove("display")


                CType(e.Item.FindControl("tdddoc"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tddstorestk"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tddlocstock"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tddValue"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tddFree"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tddRate"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tddSales"), HtmlTableCell).Style.Remove("display")


            End If

        End If
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then

            ' Soft-deleted rows are bound but not rendered, which keeps them in the table without
            ' showing them.
            If CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
            If IndentTypeDdl.SelectedValue <> "H" Then
                CType(e.Item.FindControl("tdValue"), HtmlTableCell).Style.Add("display", "none")

                CType(e.Item.FindControl("tdRate"), HtmlTableCell).Style.Add("display", "none")

                CType(e.Item.FindControl("tdSales"), HtmlTableCell).Style.Add("display", "none")


            Else

                CType(e.Item.FindControl("tdcomb"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tdmanuf"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tddoc"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tdstorestk"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tdlocstock"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tdValue"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tdFree"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tdRate"), HtmlTableCell).Style.Remove("display")

                CType(e.Item.FindControl("tdSales"), HtmlTableCell).Style.Remove("display")

            End If


        End If
    End Sub
    ''' <summary>
    ''' Validates the header, builds one IndentPreparationDto with one detail DTO per grid item, and
    ''' hands it to SaveIndentPreparation. Save is disabled at the start to block double submission
    ''' and re-enabled on every failure path. After a successful save the screen is reset through
    ''' ClearData and Print is shown.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click


        Try

            ' Save is disabled straight away to block double submission. Every early exit and
            ' every failure below re-enables it.
            btSave.Enabled = False
            Dim objIndentPrep As New IndentPreparationDto
            Dim bllIndent As New IndentPreparationBLL
            Dim bllSettings As New SettingsBLL
            Dim FromDate As DateTime
            Dim docode As String
            Dim indentTable As New DataTable
            Dim incSlnoTable As New DataTable
            Dim objGenFunction As New GenFunction
            Dim checkitemavailable As Boolean
            Dim Strdocode As String = ""

            ' An outlet is required for all types except "R" and "H".
            If IndentTypeDdl.SelectedValue <> "R" And IndentTypeDdl.SelectedValue <> "H" Then
                If txtOutlet.Value.Trim.Length <= 0 Or (txtoutlethidden.Value.Trim.Length <= 0) Then
                    objGenFunction.RunScript(Me, "ShowError('Warning','Outlet cannot be blank');", False)
                    txtOutlet.Focus()
                    btSave.Enabled = True
                    Exit Sub
                End If
            End If
            ' Index 0 is the placeholder entry, so a real type must be chosen.
            If IndentTypeDdl.SelectedIndex <= 0 Then
                objGenFunction.RunScript(Me, "ShowError('Warning','Please select any type');", False)
                IndentTypeDdl.Focus()
                btSave.Enabled = True
                Exit Sub
            End If
            indentTable = bllIndent.FetchIndentNO(Session("StoreCounter"))
            incSlnoTable = bllIndent.FetchIncSLNO(Session("HoCode"))
            ' Blank for a new indent. EditIndent fills these keys when an existing indent is
            ' opened.
            objIndentPrep.IN_NO = hidIndentNo.Value.Trim
            objIndentPrep.INC_SLNO = hidInSlno.Value.Trim
            ' Only type "H" carries the medicine type, the order-for-days quantity and the sales
            ' date range. Other types send empty or MinValue placeholders.
            If IndentTypeDdl.SelectedValue = "H" Then
                objIndentPrep.INC_MTCODE = hidMedType.Value
                ' Val makes a blank order-for-days value 0.
                objIndentPrep.INN_ORDERFORDAY = Val(hidorderprepqty.Value.Trim)
                Dim FromSale1 As DateTime
                Dim ToSale1 As DateTime
                If Not objGenFunction.ConvertToDate(txtslsfrom.Value, FromSale1, "dd/MM/yyyy") Then
                    Throw New Exception("invalid From Date")
                End If

                If Not objGenFunction.ConvertToDate(txtslsfto.Value, ToSale1, "dd/MM/yyyy") Then
                    Throw New Exception("invalid To Date")
                End If
                objIndentPrep.IND_SALEFROM = FromSale1
                objIndentPrep.IND_SALETO = ToSale1
                objIndentPrep.INC_REREQUEST = "N"
            Else
                objIndentPrep.INC_MTCODE = ""
                objIndentPrep.INN_ORDERFORDAY = 0
                objIndentPrep.IND_SALEFROM = Date.MinValue
                objIndentPrep.IND_SALETO = Date.MinValue
                objIndentPrep.INC_REREQUEST = "N"
            End If


            ' Uses the displayed indent date when present and falls back to the current time. An
            ' unparsable date aborts the save via the catch.
            If Datelbl.Value.Trim.Trim.Length > 0 Then


                If Not objGenFunction.ConvertToDate(Datelbl.Value.Trim, FromDate, "dd/MM/yyyy") Then
                    Throw New Exception("Invalid date")
                End If
                objIndentPrep.IND_DATE = FromDate
            Else
                objIndentPrep.IND_DATE = DateTime.Now
            End If

            objIndentPrep.OU_CODE = txtoutlethidden.Value
            objIndentPrep.INC_TYPE = IndentTypeDdl.SelectedValue
            objIndentPrep.INC_REMARK = txtRemarks.Value
            objIndentPrep.US_CODE = Session("UserCode")
            objIndentPrep.ST_CODE = Session("StoreCounter")
            ' The financial year is derived from today's date, not from the indent date.
            objIndentPrep.IND_FINYEAR = bllSettings.GetFinancialYear(Date.Now)
            objIndentPrep.INC_MHCODE = Session("HoCode")
            objIndentPrep.MultiHospitalCode = Session("HoCode")
            checkitemavailable = False
            With RptAddItems
                ' Every grid item is sent, including rows hidden as removed, with their Saved and
                ' Removed flags. The data layer gets the full picture of the edit.
                For i As Integer = 0 To RptAddItems.Items.Count - 1
                    Dim itempSave As New IndentpreparationDetailDTO
                    With itempSave
                        checkitemavailable = True
                        Dim Itemdate As Date
                        ' The return value is ignored, so an unparsable item date leaves Itemdate
                        ' at its default value.
                        objGenFunction.ConvertToDate(CType(RptAddItems.Items(i).FindControl("txtDatebind"), HtmlInputText).Value, Itemdate, "dd/MM/yyyy")
                        .IT_CODE = CType(RptAddItems.Items(i).FindControl("TxtItembindhidden"), HtmlInputHidden).Value
                        ' INN_QTY and INN_ORDQTY both take the entered quantity, and blank becomes
                        ' 0.
                        If CType(RptAddItems.Items(i).FindControl("TxtQtybind"), HtmlInputText).Value <> "" Then
                            .INN_QTY = CType(RptAddItems.Items(i).FindControl("TxtQtybind"), HtmlInputText).Value
                        Else
                            .INN_QTY = 0
                        End If
                        .IND_DATE = Itemdate
                        .SU_CODE = CType(RptAddItems.Items(i).FindControl("txtSupplierbindhidden"), HtmlInputHidden).Value
                        If CType(RptAddItems.Items(i).FindControl("TxtQtybind"), HtmlInputText).Value <> "" Then
                            .INN_ORDQTY = CType(RptAddItems.Items(i).FindControl("TxtQtybind"), HtmlInputText).Value
                        Else
                            .INN_ORDQTY = 0
                        End If

                        .Saved = CType(RptAddItems.Items(i).FindControl("HidSaved"), HtmlInputHidden).Value
                        .Removed = CType(RptAddItems.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                        .ITN_SLNO = CType(RptAddItems.Items(i).FindControl("hidItnSlno"), HtmlInputHidden).Value
                        .IT_NAME = CType(RptAddItems.Items(i).FindControl("hiditname"), HtmlInputHidden).Value
                        .DISPER = CType(RptAddItems.Items(i).FindControl("txtDiscPerBind"), HtmlInputText).Value
                        ' For type "H", sale quantity, rate and MRP come from the row. Other types
                        ' send 0 for sale quantity and rate, and leave MRP unset.
                        If IndentTypeDdl.SelectedValue = "H" Then
                            .INC_DOCODE = CType(RptAddItems.Items(i).FindControl("hiddocode"), HtmlInputHidden).Value
                            If CType(RptAddItems.Items(i).FindControl("txtSalesbind"), HtmlInputText).Value <> "" Then
                                .INN_SALEQTY = CType(RptAddItems.Items(i).FindControl("txtSalesbind"), HtmlInputText).Value
                            Else
                                .INN_SALEQTY = 0
                            End If
                            If CType(RptAddItems.Items(i).FindControl("TxtFQtybind"), HtmlInputText).Value <> "" Then
                                .INN_FREE = CType(RptAddItems.Items(i).FindControl("TxtFQtybind"), HtmlInputText).Value
                            Else
                                .INN_FREE = 0
                            End If


                            .INN_PHQOH = CType(RptAddItems.Items(i).FindControl("txtlocstockbind"), HtmlInputText).Value
                            .INN_STQOH = CType(RptAddItems.Items(i).FindControl("txtstrstockbind"), HtmlInputText).Value
                            .INN_RATE = CType(RptAddItems.Items(i).FindControl("txtRatebind"), HtmlInputText).Value
                            .INN_ORIGINALMRP = Val(CType(RptAddItems.Items(i).FindControl("txtMrpBind"), HtmlInputText).Value)
                        Else
                            .INC_DOCODE = CType(RptAddItems.Items(i).FindControl("hiddocode"), HtmlInputHidden).Value
                            .INN_SALEQTY = 0
                            If CType(RptAddItems.Items(i).FindControl("TxtFQtybind"), HtmlInputText).Value <> "" Then
                                .INN_FREE = CType(RptAddItems.Items(i).FindControl("TxtFQtybind"), HtmlInputText).Value
                            Else
                                .INN_FREE = 0
                            End If

                            .INN_PHQOH = CType(RptAddItems.Items(i).FindControl("txtlocstockbind"), HtmlInputText).Value
                            .INN_STQOH = CType(RptAddItems.Items(i).FindControl("txtstrstockbind"), HtmlInputText).Value
                            .INN_RATE = 0
                        End If


                    End With
                    objIndentPrep.LisDetial.Add(itempSave)

                Next

            End With
            Dim msg As String = ""
            Strdocode = Trim(Strdocode)
            Strdocode = Strdocode.TrimEnd(","c)
            ' checkitemavailable becomes True as soon as the loop runs once, so this test amounts
            ' to the grid having at least one item.
            If RptAddItems.Items.Count > 0 And checkitemavailable = True Then
                msg = bllIndent.SaveIndentPreparation(objIndentPrep, hdnpramQtnbased.Value)
                ' Any non-Nothing return, including an empty string, counts as success.
                If Not IsNothing(msg) Then
                    objGenFunction.RunScript(Me, "ShowError('Success','Indent Prepared...');", False)
                    btSave.Enabled = False
                    ' Clears the grid and fetches a fresh indent number. Print stays visible
                    ' afterwards because it is set after the reset.
                    ClearData()
                    btnPrint.Visible = True
                Else
                    objGenFunction.RunScript(Me, "ShowError('Error','Failed to save...');", False)
                    btSave.Enabled = True
                End If
            Else
                objGenFunction.RunScript(Me, "ShowError('Warning','No item found for save...');", False)
                btSave.Enabled = True
                BtnDelete.Visible = False

                Exit Sub
            End If




        Catch ex As Exception
            ' Logs the error, shows a generic failure message and lets the user retry.
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to save indent preparation ');", True)
            btSave.Enabled = True
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Changing the indent type reconfigures the screen through TypeChange and re-enables Save.
    ''' </summary>
    Protected Sub IndentTypeDdl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndentTypeDdl.SelectedIndexChanged
        TypeChange()
        btSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Applies the selected indent type. Type "H" locks the outlet box and opens the client
    ''' reorder-level dialog, whose follow-up postback loads the stock. Other types need an outlet
    ''' first, or the grid is reset. Type "S" starts from an empty grid. Any error is logged and the
    ''' type reverts to the placeholder.
    ''' </summary>
    Private Sub TypeChange()
        Try
            Dim bllstorefunctions As New IndentPreparationBLL
            Dim dt As New DataTable
            txtOutlet.Disabled = False
            ' Type "H" does not use an outlet, so the outlet box is disabled and client script
            ' hides the supplier entry.
            If IndentTypeDdl.SelectedValue = "H" Then
                txtOutlet.Disabled = True
                txtOutlet.Attributes.Remove("class")
                objGenFun.RunScript(Me, "hideSupplierEntry();", True)
            Else
                ' Without both the outlet text and its hidden code, the grid is reset and the type
                ' change stops here.
                If txtoutlethidden.Value.Trim.Length <= 0 Or txtOutlet.Value.Trim.Length <= 0 Then
                    objGenFun.RunScript(Me, "ShowError('Warning','Please select any outlet');", True)
                    txtOutlet.Focus()
                    DefaultFillRepater()
                    Exit Sub
                End If
            End If

            If IndentTypeDdl.SelectedIndex > 0 Then
                If IndentTypeDdl.SelectedValue = "H" Then
                    ' For type "H", the reorder-level dialog is shown and the method returns
                    ' early, skipping the focus step below.
                    objGenFun.RunScript(Me, "ReorderLevelDialog('" & IndentTypeDdl.SelectedValue & "');", True)
                    Exit Sub
                ElseIf IndentTypeDdl.SelectedValue = "S" Then
                    DefaultFillRepater()
                End If
                ' Renumbers the visible rows for types other than "H".
                repeaterSlnoSet()
            End If
            CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("TxtItem"), HtmlInputText).Focus()

        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to change indent type ');", True)
            ' Returning to the placeholder keeps the dropdown from showing a type whose setup
            ' failed.
            IndentTypeDdl.SelectedIndex = 0
        End Try
    End Sub
    ''' <summary>
    ''' A changed outlet re-runs the same type setup, so the grid reflects the new outlet.
    ''' </summary>
    Protected Sub BtnOutletChange_ServerClick(sender As Object, e As EventArgs) Handles BtnOutletChange.ServerClick
        TypeChange()
    End Sub
    ''' <summary>
    ''' Loads the type "H" grid from hospital stock for the chosen medicine type and sales date
    ''' range. Only items with a quantity above zero are kept, sorted by item name. Other types do
    ''' nothing here apart from focusing the footer. The finally block restores hidReorderLevel to
    ''' "I" whatever the outcome.
    ''' </summary>
    Protected Sub BtnloadStockInOutLetOrStore_ServerClick(sender As Object, e As EventArgs) Handles BtnloadStockInOutLetOrStore.ServerClick
        Try
            Dim objBLL As New IndentPreparationBLL
            Dim objFun As New GenFunction
            Dim dtItemWiseDetl As New DataTable
            Dim dtFiltered As New DataTable

            If IndentTypeDdl.SelectedValue = "H" Then
                Dim frmDate As Date
                objFun.ConvertToDate(txtslsfrom.Value, frmDate, "dd/MM/yyyy")
                Dim todate As Date
                objFun.ConvertToDate(txtslsfto.Value, todate, "dd/MM/yyyy")
                ' The day span is the plain difference of the two dates. For example, 01/05 to
                ' 31/05 gives 30. Unparsed dates leave their default values.
                Dim days As Long = DateDiff(DateInterval.Day, frmDate, todate)

                Dim MaxItems As Long = 0
                Dim ExcludeItems As String = ""
                ' MaxItems is read from the raw request (query string or form), and blank means 0.
                If Len(Request("MaxItems")) > 0 Then MaxItems = Val(Request("MaxItems"))
                If hdnExcludeItems.Value = "Y" Then ExcludeItems = "Y"

                dtItemWiseDetl = objBLL.GetStockInHospital(hidMedType.Value, Session("StoreCounter"), hidorderprepqty.Value, frmDate, todate, CInt(days), MaxItems, ExcludeItems)


                Dim dv As New DataView
                If dtItemWiseDetl.Rows.Count > 0 Then
                    ' Rows with a quantity above zero are copied into a new table ordered by ITEM.
                    ' If none qualify, an empty grid is bound and the method returns.
                    If dtItemWiseDetl.Select("Quantity > 0").Count > 0 Then
                        dtFiltered = dtItemWiseDetl.Select("Quantity > 0", "ITEM").CopyToDataTable()
                        divItemSearch.Style.Remove("display")
                    Else
                        objGenFun.RunScript(Me, "ShowError('Warning','No item found in Hospital');", True)
                        RptAddItems.DataSource = New DataTable
                        RptAddItems.DataBind()
                        Return
                    End If
                Else
                    ' When the lookup returns nothing, dtFiltered stays a column-less table, so
                    ' the bind below shows an empty grid. The block further down then resets the
                    ' screen.
                    divItemSearch.Style.Add("display", "none")
                End If

                dv = dtFiltered.DefaultView
                If dtItemWiseDetl.Rows.Count > 0 Then
                    dv.Sort = "Item ASC"
                End If

                RptAddItems.DataSource = dv
                RptAddItems.DataBind()
                CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("txtDate"), HtmlInputText).Value = New GenFunction().GetDateString(DateTime.Now.Date, "dd/MM/yyyy")

                ' An empty lookup sends the type and medicine type back to their placeholders,
                ' re-enables the outlet and resets the grid.
                If dtItemWiseDetl.Rows.Count <= 0 Then
                    IndentTypeDdl.SelectedIndex = 0
                    DdlMedType.SelectedIndex = 0
                    objGenFun.RunScript(Me, "ShowError('Warning','No item found in Hospital');", True)
                    txtOutlet.Disabled = False
                    DefaultFillRepater()

                End If

            End If
            CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("TxtItem"), HtmlInputText).Focus()
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to load stock ');", True)
        Finally
            ' Runs on success and on failure, so the hidden field is always "I" after a load
            ' attempt.
            hidReorderLevel.Value = "I"
        End Try
    End Sub

#Region "Indent list screen Events"

    ''' <summary>
    ''' Searches saved indents for the current store. The filter is assembled as an SQL condition
    ''' fragment in Oracle to_date syntax, each clause prefixed with AND, and passed to
    ''' GetIndentView. At least one criterion is required.
    ''' </summary>
    Protected Sub btnSearch_ServerClick(sender As Object, e As EventArgs) Handles btnSearch.ServerClick
        Try

            ' CmbType index 0 counts as no type filter.
            If txtDate.Value.Trim.Length <= 0 And txttoDate.Value.Trim.Length <= 0 And txtIndentNo.Value.Trim.Length <= 0 And CmbType.SelectedIndex <= 0 Then
                objGenFun.RunScript(Me, "ShowError('Warning','Please enter any searching criteria  ');", True)
                txtDate.Focus()
                Exit Sub
            End If
            Dim DtIndentView As New DataTable
            Dim strSearchCretiria As String = ""
            Dim bllIndetView As New IndentPreparationBLL
            Dim fromDate As Date
            Dim toDate As Date

            If txtDate.Value.Trim.Length > 0 Then
                If Not objGenFun.ConvertToDate(txtDate.Value.Trim, fromDate, "dd/MM/yyyy") Then
                    Throw New Exception("Invalid From Date")
                End If
                ' The from date starts at 00:00:00 and the to date below ends at 23:59:59, so both
                ' days are included in full. The dates are reformatted from parsed values, not
                ' copied from the input.
                strSearchCretiria = strSearchCretiria & " AND INDENTMAST.IND_DATE >= to_date('" & objGenFun.GetDateString(fromDate, "dd/MM/yyyy") & " 00:00:00','dd/MM/yyyy hh24:mi:ss') "
            End If
            If txttoDate.Value.Trim.Length > 0 Then
                If Not objGenFun.ConvertToDate(txttoDate.Value.Trim, toDate, "dd/MM/yyyy") Then
                    Throw New Exception("Invalid To Date")
                End If
                strSearchCretiria = strSearchCretiria & " AND INDENTMAST.IND_DATE <= to_date('" & objGenFun.GetDateString(toDate, "dd/MM/yyyy") & " 23:59:59','dd/MM/yyyy hh24:mi:ss') "
            End If
            If txtIndentNo.Value.Trim.Length > 0 Then
                ' A partial indent number matches anywhere in IN_NO. Single quotes are doubled so
                ' the value stays inside its SQL string literal.
                strSearchCretiria = strSearchCretiria & " and INDENTMAST.IN_NO like '%" & txtIndentNo.Value.Trim.Replace("'", "''") & "%'"
            End If

            If CmbType.SelectedIndex > 0 Then
                strSearchCretiria = strSearchCretiria & " and INDENTMAST.INC_TYPE ='" & CmbType.SelectedValue.Replace("'", "''") & "'"
            End If
            DtIndentView = bllIndetView.GetIndentView(Session("StoreCounter"), strSearchCretiria)
            RptView.DataSource = DtIndentView
            RptView.DataBind()
            ' hdnmodetype "E" marks the list view as active for client script, whether or not rows
            ' were found.
            hdnmodetype.Value = "E"

            If DtIndentView.Rows.Count <= 0 Then
                objGenFun.RunScript(Me, "ShowError('Warning','No data Found');", True)
                hdnmodetype.Value = "E"
                objGenFun.RunScript(Me, "setPageNation();", True)
            End If


        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to Search indent list ');", True)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Switches to the indent list panel with today as both search dates and an empty result grid.
    ''' It also hides the entry-only buttons.
    ''' </summary>
    Protected Sub btnView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnView.Click
        Dim objFun As New GenFunction

        txtDate.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        txttoDate.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)


        DivEntry.Visible = False
        DivView.Visible = True

        btSave.Visible = False
        btnPrint.Visible = False
        divFooterTools.Visible = False
        Dim table As New DataTable
        RptView.DataSource = table
        RptView.DataBind()
        hdnmodetype.Value = "E"


        txtDate.Focus()

    End Sub
    ''' <summary>
    ''' Leaves the list panel for the entry panel, restores the entry buttons, and clears the list
    ''' results and mode flag.
    ''' </summary>
    Protected Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Dim objFun As New GenFunction

        DivEntry.Visible = True
        DivView.Visible = False
        btSave.Visible = True
        divFooterTools.Visible = True
        Dim table As New DataTable
        RptView.DataSource = table
        RptView.DataBind()
        hdnmodetype.Value = ""
    End Sub
    ''' <summary>
    ''' Opens a saved indent in the entry grid, keyed by its serial number. It fills the header
    ''' fields and hidden keys from the master row and binds the detail rows. It locks Save and
    ''' Delete when the indent is authorised (types other than "R" with INC_MARK "Y") or, for type
    ''' "R", when any detail row is linked to a quotation. FrmSave "N" shows the warning; other
    ''' values lock silently.
    ''' </summary>
    Private Sub EditIndent(IndSlno As String, Optional FrmSave As String = "N")

        Dim objFun As New GenFunction
        Dim indenMasterTable As New DataTable
        Dim IndentPrepDTable As New DataTable

        Dim objBLL As New IndentPreparationBLL
        indenMasterTable = objBLL.GetIndentPreparationMasterDetails(IndSlno)

        If indenMasterTable.Rows.Count > 0 Then

            ' Authorisation blocks edits only for types other than "R". Type "R" is checked
            ' against quotation links further down.
            If indenMasterTable.Rows(0)("INC_TYPE") <> "R" Then
                If indenMasterTable.Rows(0)("INC_MARK") = "Y" Then
                    btSave.Enabled = False
                    BtnDelete.Visible = False
                    If FrmSave = "N" Then
                        objGenFun.RunScript(Me, "ShowError('Warning','Indent has been authorised cannot edit or delete');", True)
                    End If
                End If
            End If
            ' The header values come from the first master row. Null dates and remarks leave the
            ' current field values in place.
            indentnumber.Value = indenMasterTable.Rows(0)("IN_NO")

            If Not IsDBNull(indenMasterTable.Rows(0)("IND_DATE")) Then
                Datelbl.Value = CDate(indenMasterTable.Rows(0)("IND_DATE")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            End If
            If Not IsDBNull(indenMasterTable.Rows(0)("IND_SALEFROM")) Then
                txtslsfrom.Value = CDate(indenMasterTable.Rows(0)("IND_SALEFROM")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            End If
            If Not IsDBNull(indenMasterTable.Rows(0)("IND_SALETO")) Then
                txtslsfto.Value = CDate(indenMasterTable.Rows(0)("IND_SALETO")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            End If

            If Not IsDBNull(indenMasterTable.Rows(0)("INC_REMARK")) Then
                txtRemarks.Value = indenMasterTable.Rows(0)("INC_REMARK")
            End If
            If Not IsDBNull(indenMasterTable.Rows(0)("OU_CODE")) Then
                txtoutlethidden.Value = indenMasterTable.Rows(0)("OU_CODE")
                txtOutlet.Value = indenMasterTable.Rows(0)("OUC_DESC")
            End If

            IndentTypeDdl.SelectedValue = indenMasterTable.Rows(0)("INC_TYPE")
            hidIndentNo.Value = indenMasterTable.Rows(0)("IN_NO")
            hidInSlno.Value = indenMasterTable.Rows(0)("INC_SLNO")
        End If
        ' The detail rows are fetched even when no master row was found.
        IndentPrepDTable = objBLL.GetIndentPreparationDetails(IndSlno)

        ' Counts detail rows with a non-blank QU_NO. One linked row is enough to lock the indent.
        If indenMasterTable.Rows(0)("INC_TYPE") = "R" Then
            Dim quotationNo As Integer = 0
            For Each row As DataRow In IndentPrepDTable.Rows
                If Not IsDBNull(row("QU_NO")) Then
                    If row("QU_NO").ToString.Trim.Length > 0 Then
                        quotationNo = quotationNo + 1
                    End If
                End If
            Next
            If quotationNo > 0 Then
                btSave.Enabled = False
                BtnDelete.Visible = False
                If FrmSave = "N" Then
                    objGenFun.RunScript(Me, "ShowError('Warning','Indent has been linked with quotation ,Cannot edit or delete');", True)
                End If
            End If
        End If
        ' The detail rows are bound straight to the grid, so their column names must match the
        ' repeater bindings.
        RptAddItems.DataSource = IndentPrepDTable
        RptAddItems.DataBind()


        DivEntry.Visible = True
        DivView.Visible = False
        btSave.Visible = True
        divFooterTools.Visible = True

        ' Numbers the visible rows and resets the footer date, as after any grid change.
        repeaterSlnoSet()
        CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("txtDate"), HtmlInputText).Value = New GenFunction().GetDateString(DateTime.Now.Date, "dd/MM/yyyy")
        CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("TxtItem"), HtmlInputText).Focus()


    End Sub
    ''' <summary>
    ''' The Edit command from the indent list opens that indent. Cancelled indents, whose
    ''' hidCancelStatus is "Y", open read-only with Print, Save and Delete disabled. Otherwise all
    ''' three are enabled first. EditIndent may then lock them again for authorised or
    ''' quotation-linked indents.
    ''' </summary>
    Protected Sub RptView_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs) Handles RptView.ItemCommand
        Dim Objfun As New GenFunction
        Try
            Select Case e.CommandName
                Case "Edit"

                    If CType(e.Item.FindControl("hidCancelStatus"), HtmlInputHidden).Value.Trim = "Y" Then
                        btnPrint.Enabled = False
                        btSave.Enabled = False
                        BtnDelete.Visible = False
                        objGenFun.RunScript(Me, "ShowError('Warning','Indent already cancelled ');", True)
                        hdnmodetype.Value = ""
                    Else
                        btnPrint.Visible = True
                        btnPrint.Enabled = True
                        BtnDelete.Visible = True
                        btSave.Enabled = True
                        hdnmodetype.Value = ""
                    End If
                    EditIndent(e.CommandArgument.ToString().Trim, "N")
            End Select
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to Open Indent Edit Screen ');", True)
        End Try
    End Sub
    ''' <summary>
    ''' Binding helper: a database null renders as today's date, and any other value is formatted as
    ''' dd/MM/yyyy.
    ''' </summary>
    Protected Function DateCheck(FrDFate As Object) As String
        If IsDBNull(FrDFate) Then
            Return DateTime.Now.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        Else
            Return CDate(FrDFate).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        End If
    End Function

#End Region

    ''' <summary>
    ''' Cancelling entry discards the grid and starts a new indent.
    ''' </summary>
    Protected Sub btnEntryCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEntryCancel.Click
        ClearData()
    End Sub

    ''' <summary>
    ''' Cancels the loaded indent through UpdateIndentCancellation. It needs an indent opened via
    ''' EditIndent, so hidInSlno is set, and a non-empty grid. On success the screen resets to a new
    ''' indent. A False result shows no message.
    ''' </summary>
    Protected Sub BtnTepDelete_ServerClick(sender As Object, e As EventArgs) Handles BtnTepDelete.ServerClick

        Try

            If hidInSlno.Value.Trim.Trim.Length > 0 And RptAddItems.Items.Count > 0 Then

                Dim result As Boolean = False

                result = New PharmacyStoreBLL().UpdateIndentCancellation(hidInSlno.Value.Trim, Session("UserCode"), Session("StoreCounter"))
                If result Then
                    objGenFun.RunScript(Me, "ShowError('Info','Indent cancelled successfully ');", True)
                    DefaultFillRepater()
                    BtnDelete.Visible = False
                End If

            Else

                objGenFun.RunScript(Me, "ShowError('Warning','Indent not found ');", True)
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to cancel indent ');", True)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the medicine-type dropdown with a "--Select--" entry of value "-1" at index 0. If the
    ''' lookup returns no rows, the list is left as is.
    ''' </summary>
    Private Sub LoadMedicineType()
        Dim MedBll As New IndentPreparationBLL
        Dim MedicneTable As New DataTable
        MedicneTable = MedBll.GetMedicineType()
        If MedicneTable.Rows.Count > 0 Then
            DdlMedType.DataSource = MedicneTable
            DdlMedType.DataTextField = "MTC_DESC"
            DdlMedType.DataValueField = "MT_CODE"
            DdlMedType.DataBind()
            DdlMedType.Items.Insert(0, New ListItem("--Select--", "-1"))
        End If

    End Sub
    ''' <summary>
    ''' Page method giving the offer-based free quantity for an ordered quantity. The entered
    ''' quantity is rounded down to whole offer lots and the free quantity scaled from the offer
    ''' ratio, then adjusted for the strip size. The result has key "FQty", plus "rate" when free
    ''' stock applies. When either quantity is zero the dictionary comes back empty. Any error
    ''' returns only "rate" = "0".
    ''' </summary>
    <Web.Services.WebMethod()> _
    Public Shared Function LoadAjax(ByVal hocode As String, ByVal ItCode As String, ByVal Supplier As String, ByVal Quantity As String, ratedecml As Integer) As Dictionary(Of String, String)
        Dim Ajaxdic As New Dictionary(Of String, String)
        Try
            Dim ofrdtl As DataTable = New IndentPreparationBLL().GetOfrDetlsForSale(hocode, ItCode, Supplier)
            If ofrdtl.Rows.Count > 0 Then
                Dim FreeQuantity As Integer
                Dim FinalQuantity As Integer
                ' Offer quantity and free quantity are rounded to whole numbers through
                ' FormatNumber with no digit grouping, so values such as "1000" convert back to
                ' Integer.
                Dim FQty As Integer = FormatNumber(ofrdtl.Rows(0)("ITN_FREE"), 0, TriState.True, TriState.False, TriState.False)
                Dim Qty As Integer = FormatNumber(ofrdtl.Rows(0)("ITN_QTY"), 0, TriState.True, TriState.False, TriState.False)
                ' A strip size of 0 is treated as 1, which keeps the Mod operations below from
                ' dividing by zero.
                Dim _strip = IIf(ofrdtl.Rows(0)("ITN_STRIP") = 0, 1, ofrdtl.Rows(0)("ITN_STRIP"))

                If Convert.ToInt32(Quantity) > 0 And Convert.ToInt32(Qty) > 0 Then


                    ' The quantity is cut down to a whole number of offer lots. For example,
                    ' Quantity 25 with an offer of 10 gives 25 - 5 = 20.
                    If Quantity Mod Qty <> 0 Then


                        Quantity = Quantity - (Math.Ceiling(Quantity Mod Qty))
                    End If

                    ' The free quantity is proportional to the whole lots. For example, 20/10 lots
                    ' times 1 free per lot gives 2.
                    FreeQuantity = Math.Floor((Quantity / Qty) * FQty)

                    ' If the free quantity's last digit is above 5 and it is not a whole strip, it
                    ' is rounded up to the next strip. For example, free 8 with strip 10 gives 8 +
                    ' (10 - 8) = 10.
                    If FreeQuantity Mod 10 > 5 And FreeQuantity Mod _strip > 0 Then
                        FinalQuantity = Math.Round(FreeQuantity) + (_strip - (FreeQuantity Mod _strip))
                    ElseIf _strip Mod 10 = 0 Then
                        FinalQuantity = Math.Round(FreeQuantity) - (FreeQuantity Mod 10)
                    Else
                        FinalQuantity = Math.Round(FreeQuantity)
                    End If

                    Dim qty2 As Integer = FinalQuantity
                    ' The purchase rate is reported only when some free quantity results. It is
                    ' formatted to ratedecml decimals, and a null rate becomes "0".
                    If qty2 > 0 Then


                        Ajaxdic.Add("FQty", CStr(qty2))
                        If Not IsDBNull(ofrdtl.Rows(0)("ITN_ACTPRATE")) Then
                            Ajaxdic.Add("rate", FormatNumber(ofrdtl.Rows(0)("ITN_ACTPRATE"), ratedecml, TriState.True, TriState.False, TriState.False))
                        Else
                            Ajaxdic.Add("rate", "0")
                        End If
                    Else
                        Ajaxdic.Add("FQty", "0")
                    End If
                End If
            Else
                Ajaxdic.Add("FQty", "0")
            End If
            Return Ajaxdic

        Catch ex As Exception
            ' The error result carries only "rate" = 0, with no "FQty" key, so client code must
            ' handle a missing key.
            Ajaxdic.Add("rate", 0)
            Return Ajaxdic
        End Try

    End Function
    ''' <summary>
    ''' Full reset after a save or cancel. It empties the grid, clears the hidden keys, shows the
    ''' next indent number and today's date, clears the type selection and remarks, and hides Print
    ''' and Delete.
    ''' </summary>
    Public Sub ClearData()
        DefaultFillRepater()
        Dim objDTSls As New DataTable
        Dim bllIndent As New IndentPreparationBLL

        objDTSls = bllIndent.FetchIndentNO(Session("StoreCounter"))
        indentnumber.Value = objDTSls.Rows(0)("INNO")
        ' -1 clears the selection entirely, rather than picking the placeholder at index 0.
        IndentTypeDdl.SelectedIndex = -1
        BtnOutletChange.Visible = True
        Datelbl.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        txtRemarks.Value = ""
        btnPrint.Visible = False
        BtnDelete.Visible = False
    End Sub

End Class
