Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

''' <summary>The rules of the data layer, against the real database laid anew for each test.</summary>
Public Class DataLayerTests

    ''' <summary>
    ''' xUnit builds a new instance of this class for every test, so each test gets its own BLL
    ''' object and runs the constructor below first.
    ''' </summary>
    Private ReadOnly bll As New IndentPreparationBLL

    Public Sub New()
        ' The database is laid anew before every test, so counters start over and no master is
        ' left from an earlier test. This is why the first save in a test gets serial 1.
        TestDb.Reset()
    End Sub

    ''' <summary>
    ''' A new row has an empty ITN_SLNO, and the ordered quantity always equals the requested one.
    ''' The tests treat Removed "1" as a line to leave out on save. Saved "1" with a line number
    ''' marks a line that is already stored.
    ''' </summary>
    Private Shared Function Row(item As String, qty As Decimal, Optional saved As String = "0", Optional removed As String = "0", Optional slno As String = "") As IndentpreparationDetailDTO
        Return New IndentpreparationDetailDTO With {.IT_CODE = item, .INN_QTY = qty, .INN_ORDQTY = qty, .IND_DATE = Date.Today, .SU_CODE = "SU1",
            .Saved = saved, .Removed = removed, .ITN_SLNO = slno, .INN_PHQOH = "", .INN_STQOH = "3", .INN_RATE = "", .DISPER = "0"}
    End Function

    Private Shared Function Indent(type As String, ParamArray rows() As IndentpreparationDetailDTO) As IndentPreparationDto
        ' Only type "S" gets an outlet (OU1); every other type gets an empty outlet. An empty
        ' INC_SLNO means a new indent, and the tests set it to an existing serial to edit one.
        Dim dto As New IndentPreparationDto With {.INC_SLNO = "", .IND_DATE = Date.Today, .INC_TYPE = type, .OU_CODE = If(type = "S", "OU1", ""),
            .ST_CODE = "ST1", .US_CODE = "U1", .INC_MHCODE = "H1", .INC_REMARK = "", .INC_REREQUEST = "N", .INC_MTCODE = ""}
        dto.LisDetial.AddRange(rows)
        Return dto
    End Function

    Private Shared Function Details(slno As Integer) As String
        ' Lists one master's lines as "code=qty" in line order, with quantities rounded to whole
        ' numbers, so a test can compare the whole indent as one string. The serial is an Integer,
        ' so concatenating it into the SQL cannot change the query's shape.
        Return String.Join(" ", TestDb.Query("SELECT it_code, inn_qty FROM indentdetail WHERE inc_slno = " & slno & " ORDER BY itn_slno").Rows.
            Cast(Of DataRow).Select(Function(r) r(0) & "=" & CDec(r(1)).ToString("0")))
    End Function

    <Fact>
    Public Sub SaveNewGivesTheNextNumbersAndRecordsTheFlag()
        ' Seeds a master at serial 7 with indent number '4' for ST1, so the save must continue
        ' from it. The next serial is 8 and the next number 5, after which FetchIndentNO offers 6.
        TestDb.Exec("INSERT INTO indentmast (inc_slno, in_no, ind_date, inc_type, st_code) VALUES (7, '4', CURRENT_DATE, 'S', 'ST1')")
        ' The flag in the second argument ends up in inc_qtnbasedoffer. The removed IT003 line is
        ' skipped, so only IT001 and IT004 are stored.
        Assert.Equal("5", bll.SaveIndentPreparation(Indent("S", Row("IT001", 20), Row("IT003", 9, removed:="1"), Row("IT004", 3)), "Y"))
        Dim master As DataRow = TestDb.Query("SELECT * FROM indentmast WHERE in_no = '5'").Rows(0)
        Assert.Equal(8, master("inc_slno"))
        Assert.Equal("Y", master("inc_qtnbasedoffer"))
        ' A plain save records no sale period, so ind_salefrom stays null.
        Assert.Equal(DBNull.Value, master("ind_salefrom"))
        Assert.Equal("IT001=20 IT004=3", Details(8))
        Assert.Equal("6", bll.FetchIndentNO("ST1").Rows(0)("INNO"))
    End Sub

    <Fact>
    Public Sub SaveNewWithEveryRowRemovedSavesNothing()
        ' When every row is removed the save returns Nothing and writes no master at all.
        Assert.Null(bll.SaveIndentPreparation(Indent("S", Row("IT001", 20, removed:="1")), "N"))
        Assert.Equal(0, TestDb.Query("SELECT * FROM indentmast").Rows.Count)
    End Sub

    <Fact>
    Public Sub SaveEditedDeletesUpdatesAndInsertsRows()
        bll.SaveIndentPreparation(Indent("S", Row("IT001", 20), Row("IT003", 9)), "N")
        ' The four rows cover each path. IT001 is a stored line and is updated to 25. IT003 is
        ' stored but removed, so it is deleted. IT004 is new but removed, so it is never inserted.
        ' IT005 is new and is inserted, leaving IT001=25 IT005=6.
        Dim edited As IndentPreparationDto = Indent("S", Row("IT001", 25, "1", "0", "1"), Row("IT003", 9, "1", "1", "2"), Row("IT004", 4, "0", "1"), Row("IT005", 6))
        edited.INC_SLNO = "1"
        edited.INC_REMARK = "edited"
        ' Editing returns the existing indent number instead of drawing a new one, and rewrites
        ' the master's fields such as the remark.
        Assert.Equal("1", bll.SaveIndentPreparation(edited, "N"))
        Assert.Equal("IT001=25 IT005=6", Details(1))
        Assert.Equal("edited", TestDb.Query("SELECT inc_remark FROM indentmast").Rows(0)(0))
    End Sub

    Private Function BasedOnSales(type As String, maxItems As Long, exclude As String) As String
        ' Orders for 30 days from sales in the last 30 days at store ST1. It keeps only items
        ' whose computed quantity is positive, sorted by item code, so the results compare as one
        ' string.
        Dim rows As DataTable = bll.GetStockInHospital(type, "ST1", "30", Date.Today.AddDays(-30), Date.Today, 30, maxItems, exclude)
        Return String.Join(" ", rows.Select("Quantity > 0", "Itemcode").Select(Function(r) r("Itemcode") & "=" & CDec(r("Quantity")).ToString("0")))
    End Function

    <Fact>
    Public Sub BasedOnSalesNeedsSalesLessStockInWholeStrips()
        ' IT001 sold 300 in 30 days: 300 for 30 days, less 40 in the store and 15 in the outlets, is 245: 25 strips of 10.
        ' IT003 sold 90, 5 in stock: 85, 9 strips. Bottles of IT004 and IT005 come one a strip.
        Assert.Equal("IT001=250 IT003=90 IT004=18 IT005=12", BasedOnSales("Both", 0, "N"))
        ' The same call also returns the inputs of the IT001 sum: supplier, sales, store stock and
        ' outlet stock.
        Dim row As DataRow = bll.GetStockInHospital("Both", "ST1", "30", Date.Today.AddDays(-30), Date.Today, 30, 0, "N").Select("Itemcode = 'IT001'")(0)
        Assert.Equal({"SU1", "300", "40", "15"}, {row("supcode"), CDec(row("saleqty")).ToString("0"), CDec(row("store_stk")).ToString("0"), CDec(row("Loc_stock")).ToString("0")})
    End Sub

    <Fact>
    Public Sub BasedOnSalesFiltersTypeExcludesPendingAndKeepsTheBestSelling()
        ' The type filter keeps only IT004 and IT005. A limit of 2 keeps the two best sellers,
        ' IT001 and IT003.
        Assert.Equal("IT004=18 IT005=12", BasedOnSales("SYR", 0, "N"))
        Assert.Equal("IT001=250 IT003=90", BasedOnSales("Both", 2, "N"))
        bll.SaveIndentPreparation(Indent("S", Row("IT001", 20)), "N")
        bll.SaveIndentPreparation(Indent("S", Row("IT003", 20)), "N")
        ' Indent 1 (IT001) stays open and indent 2 (IT003) is cancelled. With exclusion on, IT001
        ' drops out as already pending, while the cancelled indent does not hold IT003 back.
        TestDb.Exec("UPDATE indentmast SET inc_cancel = 'Y' WHERE inc_slno = 2")
        Assert.Equal("IT003=90 IT004=18 IT005=12", BasedOnSales("Both", 0, "Y"))
    End Sub

    <Fact>
    Public Sub PendingOrderMessageNamesOnlyOrdersNotFullyReceived()
        ' Only the store's orders with quantity still to receive are named. No match gives an
        ' empty string, not Nothing.
        Assert.Equal("Purchase order pending for this item: PO PO-101 (pending qty 150)", bll.CheckItemPendingOrder("IT002", "ST1"))
        Assert.Equal("", bll.CheckItemPendingOrder("IT001", "ST1"))
        Assert.Equal("", bll.CheckItemPendingOrder("IT002", "ST2"))
    End Sub

    <Fact>
    Public Sub CancellationMarksTheStoresIndentOnly()
        bll.SaveIndentPreparation(Indent("S", Row("IT001", 20)), "N")
        Dim store As New PharmacyStoreBLL
        ' A store other than the indent's own gets False.
        Assert.False(store.UpdateIndentCancellation("1", "U1", "ST2"))
        Assert.True(store.UpdateIndentCancellation("1", "U1", "ST1"))
        Dim master As DataRow = TestDb.Query("SELECT * FROM indentmast").Rows(0)
        ' A successful cancellation records the flag, the user and a date.
        Assert.Equal({"Y", "U1"}, {master("inc_cancel"), master("inc_cancelby")})
        Assert.NotEqual(DBNull.Value, master("inc_canceldate"))
    End Sub

    <Fact>
    Public Sub ViewAppliesThePagesCriteriaNewestFirst()
        bll.SaveIndentPreparation(Indent("S", Row("IT001", 20)), "N")
        bll.SaveIndentPreparation(Indent("H", Row("IT003", 20)), "N")
        ' Backdates indent 1 by ten days so that a from-today criterion separates the two indents.
        TestDb.Exec("UPDATE indentmast SET ind_date = CURRENT_DATE - 10 WHERE inc_slno = 1")
        ' Criteria are raw SQL fragments that GetIndentView appends to its query. The date uses
        ' the invariant culture so that it matches the to_date pattern.
        Dim fromToday As String = " AND INDENTMAST.IND_DATE >= to_date('" & Date.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & " 00:00:00','dd/MM/yyyy hh24:mi:ss') "
        ' Newest first: indent 2 is listed before indent 1.
        Assert.Equal({"2", "1"}, bll.GetIndentView("ST1", "").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("IN_NO"))))
        Assert.Equal({"2"}, bll.GetIndentView("ST1", fromToday).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("IN_NO"))))
        Assert.Equal({"1"}, bll.GetIndentView("ST1", " and INDENTMAST.INC_TYPE ='S'").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("IN_NO"))))
        ' '%1%' matches only indent 1, the type "S" indent with outlet OU1, whose outlet
        ' description is joined in.
        Assert.Equal("OP Pharmacy", bll.GetIndentView("ST1", " and INDENTMAST.IN_NO like '%1%'").Rows(0)("OUC_DESC"))
        Assert.Equal(0, bll.GetIndentView("ST2", "").Rows.Count)
    End Sub

    <Fact>
    Public Sub PurchaseAndIssueCountOnlyTheStoresParameterDays()
        ' Over the store's parameter days, IT001 has 500 purchased and 180 issued.
        Dim row As DataRow = bll.GetlastParamDayspurchasenadIssuedQuty("IT001", "ST1").Rows(0)
        Assert.Equal({500D, 180D}, {CDec(row("purchase")), CDec(row("issued"))})
    End Sub

    <Fact>
    Public Sub FinancialYearTurnsOnTheFirstOfApril()
        Dim settings As New SettingsBLL
        ' 31 March still belongs to the year that began the April before, even late in the day,
        ' and 1 April starts the next year.
        Assert.Equal("2026-2027", settings.GetFinancialYear(New Date(2027, 3, 31, 18, 0, 0)))
        Assert.Equal("2027-2028", settings.GetFinancialYear(New Date(2027, 4, 1)))
    End Sub

    <Fact>
    Public Sub ConvertToDateIsExactAndDoesNotThrow()
        Dim day As Date
        ' The parse is exact and returns False rather than throwing. A leap day passes only in a
        ' leap year, and another layout such as yyyy-MM-dd fails.
        Assert.True(New GenFunction().ConvertToDate("29/02/2028", day, "dd/MM/yyyy"))
        Assert.Equal(New Date(2028, 2, 29), day)
        Assert.False(New GenFunction().ConvertToDate("29/02/2027", day, "dd/MM/yyyy"))
        Assert.False(New GenFunction().ConvertToDate("2027-01-05", day, "dd/MM/yyyy"))
    End Sub

End Class
