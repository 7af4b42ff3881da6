Imports Cylaza.Mediware.CAS.Domain
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>The Indent Preparation page's reads and its save.</summary>
    Public Class IndentPreparationBLL

        ''' <summary>
        ''' Both detail reads share this template, so they return the same columns in the same
        ''' order; {14} fills doc_name though it stands between {6} and {7}. {5} sits inside quotes,
        ''' so saved is text, and removed is always '0'; the doubled quotes keep "Date" as a
        ''' case-sensitive name.
        ''' </summary>
        Private Const DetailColumns As String =
            "i.itc_name AS item, i.it_code AS itemcode, {0} AS supcode, s.suc_name AS supplier, {1} AS quantity, " &
            "{2} AS store_stk, {3} AS loc_stock, {4} AS ""Date"", i.itc_unit AS unit, '{5}' AS saved, '0' AS removed, " &
            "{6} AS itn_slno, i.itn_strip, i.cmc_desc, i.mfc_desc, {14} AS doc_name, {7} AS do_code, {8} AS free_qty, " &
            "{9} AS itn_prate, {10} AS saleqty, {11} AS disper, {12} AS itn_originalmrp, {13} AS qu_no"

        ''' <summary>
        ''' Zero rows for an unknown store.
        ''' </summary>
        Public Function GetStoreParameters(store As String) As DataTable
            Return Db.Query("SELECT psn_purissdays, psc_quotbasedonofferitem FROM store WHERE st_code = @p0", store)
        End Function

        ''' <summary>One row INNO: the number the store's next indent gets.</summary>
        Public Function FetchIndentNO(store As String) As DataTable
            ' Read on its own connection; the save does not use this value but reads the number
            ' again under its lock.
            Using conn As NpgsqlConnection = Db.Open()
                Return FetchIndentNO(conn, Nothing, store)
            End Using
        End Function

        Private Function FetchIndentNO(conn As NpgsqlConnection, tx As NpgsqlTransaction, store As String) As DataTable
            ' in_no is compared as an integer: with '9' and '10' stored the result is '11', where
            ' a text MAX would give '10'. Each in_no of the store must be integer text or the cast
            ' fails; a store with no indents gets '1'.
            Return Db.Query(conn, tx, "SELECT CAST(COALESCE(MAX(CAST(in_no AS int)), 0) + 1 AS varchar) AS inno FROM indentmast WHERE st_code = @p0", store)
        End Function

        ''' <summary>One row INCSLNO: the next indent serial, unique across the hospitals.</summary>
        Public Function FetchIncSLNO(hospital As String) As DataTable
            Using conn As NpgsqlConnection = Db.Open()
                Return FetchIncSLNO(conn, Nothing)
            End Using
        End Function

        Private Function FetchIncSLNO(conn As NpgsqlConnection, tx As NpgsqlTransaction) As DataTable
            ' The maximum over the whole table, whatever the store, plus 1; an empty table gives
            ' 1.
            Return Db.Query(conn, tx, "SELECT COALESCE(MAX(inc_slno), 0) + 1 AS incslno FROM indentmast")
        End Function

        Public Function GetMedicineType() As DataTable
            Return Db.Query("SELECT mt_code, mtc_desc FROM medtype ORDER BY mtc_desc")
        End Function

        ''' <summary>Saves the indent and its rows in one transaction; returns its number, or Nothing when nothing was saved.</summary>
        Public Function SaveIndentPreparation(indent As IndentPreparationDto, quotationBasedOnOffer As String) As String
            Dim inNo As String
            Dim slno As Integer
            Using conn As NpgsqlConnection = Db.Open(), tx As NpgsqlTransaction = conn.BeginTransaction()
                Dim masterValues() As Object = {indent.IND_DATE, indent.INC_TYPE, Db.NullIfBlank(indent.IND_SALEFROM), Db.NullIfBlank(indent.IND_SALETO),
                    indent.INC_REMARK, Db.NullIfBlank(indent.OU_CODE), indent.ST_CODE, indent.US_CODE, indent.IND_FINYEAR, indent.INC_MHCODE,
                    indent.INC_MTCODE, indent.INN_ORDERFORDAY, indent.INC_REREQUEST, quotationBasedOnOffer, Nothing, Nothing}
                ' A blank INC_SLNO means a new indent; otherwise it is the serial of the indent to
                ' update.
                If String.IsNullOrWhiteSpace(indent.INC_SLNO) Then
                    ' With no row left unremoved, nothing is written, and leaving the Using
                    ' discards the unused transaction.
                    If Not indent.LisDetial.Any(Function(d) d.Removed <> "1") Then Return Nothing
                    ' The lock is held until the transaction ends, so two saves cannot both read
                    ' the same MAX + 1 for the serial and the number; plain reads can still run.
                    Db.Execute(conn, tx, "LOCK TABLE indentmast IN EXCLUSIVE MODE")
                    slno = CInt(FetchIncSLNO(conn, tx).Rows(0)("INCSLNO"))
                    inNo = CStr(FetchIndentNO(conn, tx, indent.ST_CODE).Rows(0)("INNO"))
                    ' Slots 14 and 15 were Nothing until now and feed @p14 and @p15 of the INSERT.
                    masterValues(14) = slno
                    masterValues(15) = inNo
                    Db.Execute(conn, tx, "INSERT INTO indentmast (ind_date, inc_type, ind_salefrom, ind_saleto, inc_remark, ou_code, st_code, us_code, " &
                        "ind_finyear, inc_mhcode, inc_mtcode, inn_orderforday, inc_rerequest, inc_qtnbasedoffer, inc_slno, in_no) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15)", masterValues)
                Else
                    slno = CInt(indent.INC_SLNO)
                    masterValues(14) = slno
                    ' Query is used rather than Execute so that RETURNING gives back the stored
                    ' in_no; an edit never changes the serial or the number.
                    Dim updated As DataTable = Db.Query(conn, tx, "UPDATE indentmast SET ind_date = @p0, inc_type = @p1, ind_salefrom = @p2, ind_saleto = @p3, " &
                        "inc_remark = @p4, ou_code = @p5, st_code = @p6, us_code = @p7, ind_finyear = @p8, inc_mhcode = @p9, inc_mtcode = @p10, " &
                        "inn_orderforday = @p11, inc_rerequest = @p12, inc_qtnbasedoffer = @p13 WHERE inc_slno = @p14 RETURNING in_no", masterValues)
                    ' No row means no indent has that serial, and returning without Commit
                    ' discards the update.
                    If updated.Rows.Count = 0 Then Return Nothing
                    inNo = CStr(updated.Rows(0)("IN_NO"))
                End If
                For Each detail As IndentpreparationDetailDTO In indent.LisDetial
                    ' The array order is the parameter order @p0 to @p14 of all three row
                    ' statements. Val gives 0 for blank text, and CInt rounds to the nearest
                    ' integer.
                    Dim values() As Object = {slno, CInt(Val(detail.ITN_SLNO)), detail.IT_CODE, detail.INN_QTY, Db.NullIfBlank(detail.IND_DATE), Db.NullIfBlank(detail.SU_CODE),
                        detail.INN_ORDQTY, Db.NullIfBlank(detail.INC_DOCODE), detail.INN_SALEQTY, detail.INN_FREE, CDec(Val(detail.INN_PHQOH)), CDec(Val(detail.INN_STQOH)),
                        CDec(Val(detail.INN_RATE)), detail.INN_ORIGINALMRP, CDec(Val(detail.DISPER))}
                    ' A removed row is deleted only if it was saved before; a removed row that was
                    ' never saved is skipped.
                    If detail.Removed = "1" Then
                        If detail.Saved = "1" Then Db.Execute(conn, tx, "DELETE FROM indentdetail WHERE inc_slno = @p0 AND itn_slno = @p1", values)
                    ElseIf detail.Saved = "1" Then
                        ' The row is matched by indent serial and ITN_SLNO, which must be the line
                        ' number the row was read with.
                        Db.Execute(conn, tx, "UPDATE indentdetail SET it_code = @p2, inn_qty = @p3, ind_date = @p4, su_code = @p5, inn_ordqty = @p6, " &
                            "inc_docode = @p7, inn_saleqty = @p8, inn_free = @p9, inn_phqoh = @p10, inn_stqoh = @p11, inn_rate = @p12, " &
                            "inn_originalmrp = @p13, disper = @p14 WHERE inc_slno = @p0 AND itn_slno = @p1", values)
                    Else
                        Db.Execute(conn, tx, "INSERT INTO indentdetail (inc_slno, itn_slno, it_code, inn_qty, ind_date, su_code, inn_ordqty, inc_docode, " &
                            "inn_saleqty, inn_free, inn_phqoh, inn_stqoh, inn_rate, inn_originalmrp, disper) SELECT @p0, COALESCE(MAX(itn_slno), 0) + 1, " &
                            "@p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14 FROM indentdetail WHERE inc_slno = @p0", values)
                    End If
                Next
                ' Any exception before this point leaves the transaction uncommitted, to be rolled
                ' back on disposal, so the master and its rows are saved together or not at all.
                tx.Commit()
            End Using
            Return inNo
        End Function

        ''' <summary>The store's indents that match the page's search criteria (given SQL), newest first.</summary>
        Public Function GetIndentView(store As String, criteria As String) As DataTable
            ' criteria becomes part of the SQL text after the store condition, so it must be empty
            ' or begin with AND. The left joins keep indents whose outlet or user is missing.
            Return Db.Query("SELECT indentmast.inc_slno, indentmast.in_no, indentmast.ind_date, outlet.ouc_desc, indentmast.inc_type, " &
                "indentmast.inc_remark, users.usc_name, indentmast.inc_cancel FROM indentmast " &
                "LEFT JOIN outlet ON outlet.ou_code = indentmast.ou_code LEFT JOIN users ON users.us_code = indentmast.us_code " &
                "WHERE indentmast.st_code = @p0 " & criteria & " ORDER BY indentmast.ind_date DESC, indentmast.inc_slno DESC", store)
        End Function

        Public Function GetIndentPreparationMasterDetails(slno As String) As DataTable
            ' CInt throws on text that is not a number; an unknown serial gives no rows.
            Return Db.Query("SELECT m.inc_slno, m.in_no, m.ind_date, m.inc_type, m.inc_mark, m.ind_salefrom, m.ind_saleto, m.inc_remark, " &
                "m.ou_code, o.ouc_desc FROM indentmast m LEFT JOIN outlet o ON o.ou_code = m.ou_code WHERE m.inc_slno = @p0", CInt(slno))
        End Function

        Public Function GetIndentPreparationDetails(slno As String) As DataTable
            ' Rows whose item no longer exists drop out of the inner join. saved is '1' on each
            ' row, so a later save updates these rows rather than inserting them.
            Return Db.Query("SELECT " & String.Format(DetailColumns, "d.su_code", "d.inn_qty", "d.inn_stqoh", "d.inn_phqoh", "d.ind_date", "1",
                "d.itn_slno", "d.inc_docode", "d.inn_free", "d.inn_rate", "d.inn_saleqty", "d.disper", "d.inn_originalmrp", "d.qu_no", "dr.doc_name") &
                " FROM indentdetail d JOIN item i ON i.it_code = d.it_code LEFT JOIN supplier s ON s.su_code = d.su_code " &
                "LEFT JOIN doctor dr ON dr.do_code = d.inc_docode " &
                "WHERE d.inc_slno = @p0 ORDER BY d.itn_slno", CInt(slno))
        End Function

        ''' <summary>
        ''' The Based-on-Sales indent: the period's sales of the store's outlets over its days give a daily need; times the
        ''' order-for days, less the stock of the store and its outlets, rounded up to whole strips (a strip of 0 counts as 1), is the quantity.
        ''' </summary>
        Public Function GetStockInHospital(medicineType As String, store As String, orderForDays As String, salesFrom As Date, salesTo As Date,
                                           days As Integer, maxItems As Long, excludeItems As String) As DataTable
            ' Example: 300 sold over 30 days, ordering for 10 days, with 20 in store and 15 in
            ' outlets, gives 300 / 30 * 10 - 20 - 15 = 65. A days value below 1 counts as 1.
            Const need As String = "(COALESCE(sl.qty, 0) / GREATEST(@p5, 1) * @p2 - COALESCE(k.store_stk, 0) - COALESCE(k.loc_stock, 0))"
            ' A strip of 0, a negative strip or a NULL strip counts as 1.
            Const strip As String = "(CASE WHEN i.itn_strip > 0 THEN i.itn_strip ELSE 1 END)"
            ' sl sums the item's sales through the store's outlets between the two dates
            ' inclusive. k splits stock into rows of the store itself and rows of its outlets. lp
            ' is each item's latest purchase by date, then document, giving supplier and rate.
            ' With a strip of 10, the 65 above becomes CEIL(6.5) * 10 = 70; a shortfall of 0 or
            ' less gives 0, though the item is still listed. 'Both' skips the type filter, and 'Y'
            ' drops items already on a non-cancelled, unmarked indent of the store. maxItems of 0
            ' or less gives LIMIT NULL, which is no limit.
            Return Db.Query("WITH sl AS (SELECT a.it_code, SUM(a.san_qty) AS qty FROM sale a JOIN outlet o ON o.ou_code = a.ou_code " &
                "WHERE o.st_code = @p1 AND a.sa_date BETWEEN @p3 AND @p4 GROUP BY a.it_code), " &
                "k AS (SELECT t.it_code, SUM(CASE WHEN t.st_code = @p1 THEN t.itn_qoh ELSE 0 END) AS store_stk, " &
                "SUM(CASE WHEN o.st_code = @p1 THEN t.itn_qoh ELSE 0 END) AS loc_stock FROM stock t LEFT JOIN outlet o ON o.ou_code = t.ou_code GROUP BY t.it_code), " &
                "lp AS (SELECT DISTINCT ON (p.it_code) p.it_code, p.su_code, p.itn_rate FROM purchase p ORDER BY p.it_code, p.pu_date DESC, p.pu_docno DESC) " &
                "SELECT " & String.Format(DetailColumns, "lp.su_code", "CASE WHEN " & need & " > 0 THEN CEIL(" & need & " / " & strip & ") * " & strip & " ELSE 0 END",
                    "COALESCE(k.store_stk, 0)", "COALESCE(k.loc_stock, 0)", "CAST(NULL AS date)", "0", "ROW_NUMBER() OVER (ORDER BY i.itc_name)",
                    "CAST(NULL AS varchar)", "0", "COALESCE(lp.itn_rate, 0)", "COALESCE(sl.qty, 0)", "0", "i.itn_originalmrp", "CAST(NULL AS varchar)", "''") &
                " FROM item i LEFT JOIN sl ON sl.it_code = i.it_code LEFT JOIN k ON k.it_code = i.it_code " &
                "LEFT JOIN lp ON lp.it_code = i.it_code LEFT JOIN supplier s ON s.su_code = lp.su_code " &
                "WHERE (@p0 = 'Both' OR i.mt_code = @p0) AND NOT (@p7 = 'Y' AND EXISTS (SELECT 1 FROM indentdetail d " &
                "JOIN indentmast m ON m.inc_slno = d.inc_slno WHERE d.it_code = i.it_code AND m.st_code = @p1 AND m.inc_cancel <> 'Y' AND m.inc_mark <> 'Y')) " &
                "ORDER BY COALESCE(sl.qty, 0) DESC, i.itc_name LIMIT CASE WHEN @p6 > 0 THEN @p6 END",
                If(medicineType, "Both"), store, CDec(Val(orderForDays)), salesFrom, salesTo, days, maxItems, If(excludeItems, ""))
        End Function

        ''' <summary>Names the item's purchase orders for the store that are not fully received; "" when none.</summary>
        Public Function CheckItemPendingOrder(item As String, store As String) As String
            ' Only orders with quantity still to receive are listed, oldest first.
            Dim orders As DataTable = Db.Query("SELECT po_no, pon_qty - pon_recqty AS pending FROM purchaseorder " &
                "WHERE it_code = @p0 AND st_code = @p1 AND pon_recqty < pon_qty ORDER BY po_date, po_no", item, store)
            If orders.Rows.Count = 0 Then Return ""
            ' Example: PO 12 with 5.000 pending and PO 15 with 2.5 give "PO 12 (pending qty 5), PO
            ' 15 (pending qty 2.5)" after the prefix; 0.### drops trailing zeros and keeps up to
            ' three decimals.
            Return "Purchase order pending for this item: " & String.Join(", ", orders.Rows.Cast(Of DataRow).Select(
                Function(r) "PO " & CStr(r("PO_NO")) & " (pending qty " & CDec(r("PENDING")).ToString("0.###") & ")"))
        End Function

        Public Function GetStockInLocation(item As String) As DataTable
            ' A stock row with no outlet is labelled STORE and named after its store, and the
            ' column's name includes the single quotes, as 'OUTLET'. ORDER BY 2 DESC puts STORE
            ' rows first, then sorts by name.
            Return Db.Query("SELECT COALESCE(o.ouc_desc, s.stc_name) AS ouc_desc, CASE WHEN t.ou_code IS NULL THEN 'STORE' ELSE 'OUTLET' END AS ""'OUTLET'"", " &
                "t.itn_qoh FROM stock t LEFT JOIN outlet o ON o.ou_code = t.ou_code LEFT JOIN store s ON s.st_code = t.st_code " &
                "WHERE t.it_code = @p0 AND t.itn_qoh > 0 ORDER BY 2 DESC, 1", item)
        End Function

        Public Function GetlastThreePurchaseDetails(item As String) As DataTable
            ' Purchases from any store count, newest first by date then document; stkvalue is rate
            ' times quantity.
            Return Db.Query("SELECT p.pu_docno AS doc, p.pu_billno AS bill, p.pu_date AS day, s.suc_name AS suplier, p.itc_batchno, p.itn_rate AS rates, " &
                "p.itn_rate * p.itn_qty AS stkvalue, p.itn_qty AS qty, p.pu_qtytype AS purchtype, p.itn_free AS free, p.pu_freetype AS freetype " &
                "FROM purchase p JOIN supplier s ON s.su_code = p.su_code WHERE p.it_code = @p0 ORDER BY p.pu_date DESC, p.pu_docno DESC LIMIT 3", item)
        End Function

        ''' <summary>One row: the item's purchase into and issue from the store over the store's last PSN_PURISSDAYS days.</summary>
        Public Function GetlastParamDayspurchasenadIssuedQuty(item As String, store As String) As DataTable
            ' Both windows go back the store's own psn_purissdays from CURRENT_DATE. Each sum is 0
            ' when nothing matches, but an unknown store gives no row at all.
            Return Db.Query("SELECT (SELECT COALESCE(SUM(p.itn_qty), 0) FROM purchase p WHERE p.it_code = @p0 AND p.st_code = s.st_code " &
                "AND p.pu_date > CURRENT_DATE - s.psn_purissdays) AS purchase, (SELECT COALESCE(SUM(i.isn_qty), 0) FROM issue i " &
                "WHERE i.it_code = @p0 AND i.st_code = s.st_code AND i.is_date > CURRENT_DATE - s.psn_purissdays) AS issued " &
                "FROM store s WHERE s.st_code = @p1", item, store)
        End Function

        Public Function GetOfrDetlsForSale(hospital As String, item As String, supplier As String) As DataTable
            ' Returns zero, one or several offers, each carrying the item's strip size.
            Return Db.Query("SELECT f.itn_qty, f.itn_free, i.itn_strip, f.itn_actprate FROM offer f JOIN item i ON i.it_code = f.it_code " &
                "WHERE f.ho_code = @p0 AND f.it_code = @p1 AND f.su_code = @p2", hospital, item, supplier)
        End Function

    End Class

End Namespace
