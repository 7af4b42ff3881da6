''' <summary>Each job of the page, driven over HTTP through the running host as a browser posts it.</summary>
Public Class PageTests

    ''' <summary>
    ''' Created after the reset in each test's constructor, so every test starts signed in on a
    ''' fresh page.
    ''' </summary>
    Private ReadOnly browser As Browser

    ''' <summary>A day as the page shows it: dd/MM/yyyy.</summary>
    Private Shared Function Shown(day As Date) As String
        ' The invariant culture keeps "/" as a literal slash; under another culture, .NET would
        ' replace it with that culture's date separator.
        Return day.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Sub New()
        TestDb.Reset()
        ' The reset comes before signing in, so the first page load already sees the fresh data,
        ' which is why the next indent number shown is 1.
        browser = Browser.SignedIn()
    End Sub

    ''' <summary>Adds an item through the footer; more gives further footer ids and their values.</summary>
    Private Sub AddItem(code As String, name As String, qty As String, ParamArray more() As String)
        ' The arguments are name/value pairs: outlet, item, quantity and supplier SU1. In the
        ' extra pairs, even positions are footer ids mapped through Footer and odd positions are
        ' values kept as given. For example, {"txtSupplierhidden", "SU2"} posts
        ' Footer("txtSupplierhidden")=SU2. The final pair presses imgAdd.
        browser.Post({"txtOutlet", "OP Pharmacy", "txtoutlethidden", "OU1", browser.Footer("TxtItem"), name, browser.Footer("TxtItemhidden"), code,
                     browser.Footer("TxtQty"), qty, browser.Footer("txtSupplierhidden"), "SU1"}.Concat(more.Select(Function(m, i) If(i Mod 2 = 0, browser.Footer(m), m))) _
                     .Concat({browser.Footer("imgAdd") & ".", ""}).ToArray())
    End Sub

    Private Sub AddTwoItems()
        ' Two items, IT001 at 50 and IT004 at 5, which become rows 1 and 2.
        AddItem("IT001", "Paracetamol 500mg", "50")
        AddItem("IT004", "Cough Syrup 100ml", "5")
    End Sub

    Private Function Saved() As DataTable
        ' One row per detail line, joined to its master, in line order, so Rows(0) is always the
        ' first item.
        Return TestDb.Query("SELECT m.in_no, m.inc_type, m.ou_code, m.inc_cancel, d.it_code, d.inn_qty FROM indentmast m JOIN indentdetail d ON d.inc_slno = m.inc_slno ORDER BY d.itn_slno")
    End Function

    <Fact>
    Public Sub SignInIsAskedForAndReturnsToThePage()
        Dim stranger As New Browser()
        stranger.Open()
        Assert.Equal("/Login.aspx", stranger.Address.AbsolutePath)
        ' Hospital H9 is unknown, so the sign-in form refuses and stays on the login page.
        stranger.Send(stranger.Request(Net.Http.HttpMethod.Post, stranger.Address.PathAndQuery, "user=U1&store=ST1&hospital=H9"))
        Assert.Contains("Unknown user, store or hospital", stranger.Page)
        Assert.Equal(Browser.PagePath, browser.Address.AbsolutePath)
    End Sub

    <Fact>
    Public Sub OpeningShowsNextNumberTodayMedicineTypesAndPurchaseDays()
        Assert.Equal("1", browser.Values("indentnumber").Single())
        Assert.Equal(Shown(Date.Today), browser.Values("Datelbl").Single())
        Assert.Contains("<option value=""TAB"">Tablets</option>", browser.Page)
        Assert.Contains("id=""SpnPurchaseDays"">90</span>", browser.Page)
    End Sub

    <Fact>
    Public Sub AddRowAddsItemsAndRefusesBlankOrDuplicate()
        AddTwoItems()
        Assert.Equal({"Paracetamol 500mg", "Cough Syrup 100ml"}, browser.Values("TxtItembind"))
        Assert.Equal({"1", "2"}, browser.Values("txtSlno"))
        ' Adding the same item code again is refused, and so is a blank item; the grid keeps its
        ' two rows.
        AddItem("IT001", "Paracetamol 500mg", "7")
        Assert.Equal({"Item duplicate"}, browser.Messages())
        AddItem("", "", "7")
        Assert.Equal({"Item Name cannot be blank"}, browser.Messages())
        Assert.Equal(2, browser.Values("TxtItembind").Count)
    End Sub

    <Fact>
    Public Sub EditRowLoadsTheFooterAndAddRowWritesItBack()
        AddTwoItems()
        ' ImageButton1 of the second row loads that row into the footer. The following add then
        ' writes quantity 8 back into row 2 instead of adding a third row.
        browser.Post(browser.Names("RptAddItems", "ImageButton1")(1) & ".", "")
        Assert.Equal("Cough Syrup 100ml", browser.Values("TxtItem").Last())
        browser.Post(browser.Footer("TxtQty"), "8", browser.Footer("imgAdd") & ".", "")
        Assert.Equal({"50", "8"}, browser.Values("TxtQtybind"))
    End Sub

    <Fact>
    Public Sub DeleteRowHidesTheRowAndSaveLeavesItOut()
        AddTwoItems()
        ' Deleting row 1 hides it, and the save leaves it out, so only IT004 is stored.
        browser.Post(browser.Names("RptAddItems", "imgDelete")(0) & ".", "")
        Assert.Equal({"Cough Syrup 100ml"}, browser.Values("TxtItembind"))
        browser.Post("btSave", " Save[Alt+S] ")
        Assert.Equal({"IT004"}, Saved().Rows.Cast(Of DataRow).Select(Function(r) r("it_code")))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheFooter()
        ' ImageButton4 clears the footer, and the quantity returns to "0", not to empty.
        browser.Post(browser.Footer("TxtItem"), "Paracetamol 500mg", browser.Footer("TxtQty"), "12", browser.Footer("ImageButton4") & ".", "")
        Assert.Equal({"", "0"}, {browser.Values("TxtItem").Last(), browser.Values("TxtQty").Last()})
    End Sub

    <Fact>
    Public Sub TypeChangeOpensTheSalesDialogOrAsksForTheOutlet()
        ' Setting __EVENTTARGET posts as the dropdown's change would. Type H opens the sales
        ' dialog for that type and hides supplier entry. Type S with no outlet posted asks for
        ' one.
        browser.Post("__EVENTTARGET", "IndentTypeDdl", "IndentTypeDdl", "H")
        Assert.Contains("ReorderLevelDialog('H');", browser.Page)
        Assert.Contains("hideSupplierEntry();", browser.Page)
        browser.Post("__EVENTTARGET", "IndentTypeDdl", "IndentTypeDdl", "S")
        Assert.Equal({"Please select any outlet"}, browser.Messages())
    End Sub

    <Fact>
    Public Sub RetrieveWithTheOutletStartsASpecificIndent()
        AddItem("IT001", "Paracetamol 500mg", "50")
        ' Retrieving with an outlet clears the entered rows and raises no message. The same post
        ' with an empty outlet is refused instead.
        browser.Post("__EVENTTARGET", "BtnOutletChange")
        Assert.Empty(browser.Messages())
        Assert.Empty(browser.Values("TxtItembind"))
        browser.Post("__EVENTTARGET", "BtnOutletChange", "txtOutlet", "")
        Assert.Equal({"Please select any outlet"}, browser.Messages())
    End Sub

    <Fact>
    Public Sub LoadBasedOnSalesFillsTheNeededItemsAndSavesThem()
        browser.Post("__EVENTTARGET", "IndentTypeDdl", "IndentTypeDdl", "H")
        Dim today As String = Shown(Date.Today)
        ' These hidden fields carry the dialog's choices: order for 30 days over the last 30 days
        ' of sales, tablets only, pending indents not excluded, and at most one item.
        browser.Post("__EVENTTARGET", "BtnloadStockInOutLetOrStore", "hidorderprepqty", "30", "txtslsfrom", Shown(Date.Today.AddDays(-30)),
                     "txtslsfto", today, "hidMedType", "TAB", "hdnExcludeItems", "N", "MaxItems", "1")
        Assert.Equal({"Paracetamol 500mg"}, browser.Values("TxtItembind"))
        ' 250 is the IT001 figure: 245 needed, rounded up to whole strips of 10.
        Assert.Equal({"250"}, browser.Values("TxtQtybind").Select(Function(q) CDec(q).ToString("0")))
        ' Items can still be added by hand after the load, and the save keeps type H with both
        ' lines in their order.
        AddItem("IT004", "Cough Syrup 100ml", "40")
        Assert.Equal({"Paracetamol 500mg", "Cough Syrup 100ml"}, browser.Values("TxtItembind"))
        browser.Post("btSave", " Save[Alt+S] ")
        Assert.Equal({"Indent Prepared..."}, browser.Messages())
        Assert.Equal({"H", "IT001", "IT004"}, {Saved().Rows(0)("inc_type"), Saved().Rows(0)("it_code"), Saved().Rows(1)("it_code")})
    End Sub

    <Fact>
    Public Sub SaveStoresTheIndentAndShowsTheNextNumber()
        ' With no rows, the save stops on the missing items even though an outlet was given. The
        ' empty-outlet check only shows once a row exists.
        browser.Post("btSave", " Save[Alt+S] ", "txtOutlet", "OP Pharmacy", "txtoutlethidden", "OU1")
        Assert.Equal({"No item found for save..."}, browser.Messages())
        AddItem("IT001", "Paracetamol 500mg", "50")
        browser.Post("btSave", " Save[Alt+S] ", "txtOutlet", "")
        Assert.Equal({"Outlet cannot be blank"}, browser.Messages())
        browser.Post("btSave", " Save[Alt+S] ", "txtOutlet", "OP Pharmacy")
        ' After a successful save the page shows the next number, 2, and an empty grid.
        Assert.Equal({"Indent Prepared..."}, browser.Messages())
        Assert.Equal({"1", "S", "OU1", "IT001"}, {Saved().Rows(0)("in_no"), Saved().Rows(0)("inc_type"), Saved().Rows(0)("ou_code"), Saved().Rows(0)("it_code")})
        Assert.Equal("2", browser.Values("indentnumber").Single())
        Assert.Empty(browser.Values("TxtItembind"))
    End Sub

    ''' <summary>Saves an indent of Paracetamol (more as in AddItem) and lists it.</summary>
    Private Sub SaveOneAndSearch(ParamArray more() As String)
        ' Any extra footer pairs pass straight through to AddItem.
        AddItem("IT001", "Paracetamol 500mg", "50", more)
        browser.Post("btSave", " Save[Alt+S] ")
        browser.Post("btnView", " View [Alt+V]")
        ' The list opens with today as its period, so searching without entering anything finds
        ' the indent saved today.
        browser.Post("__EVENTTARGET", "btnSearch")
    End Sub

    <Fact>
    Public Sub ViewShowsTheListWithTodayAsItsPeriod()
        browser.Post("btnView", " View [Alt+V]")
        Dim today As String = Shown(Date.Today)
        ' Opening the list fills both period boxes with today's date.
        Assert.Equal({today, today}, {browser.Values("txtDate").First(), browser.Values("txttoDate").Single()})
        Assert.Contains("id=""DivView""", browser.Page)
        ' The entry area is not rendered at all while the list is shown.
        Assert.DoesNotContain("id=""DivEntry""", browser.Page)
    End Sub

    <Fact>
    Public Sub SearchListsTheMatchingIndentsAndAsksForCriteria()
        SaveOneAndSearch()
        Assert.Equal({"1"}, browser.Values("txtInNo"))
        Assert.Equal({"OP Pharmacy"}, browser.Values("txtOutletName"))
        ' No indent has number 9, so the search reports no data.
        browser.Post("__EVENTTARGET", "btnSearch", "txtIndentNo", "9")
        Assert.Equal({"No data Found"}, browser.Messages())
        ' With every criterion emptied, including type "Select", the page asks for criteria
        ' instead of listing everything.
        browser.Post("__EVENTTARGET", "btnSearch", "txtDate", "", "txttoDate", "", "txtIndentNo", "", "CmbType", "Select")
        Assert.Equal({"Please enter any searching criteria"}, browser.Messages())
    End Sub

    <Fact>
    Public Sub OpenFromTheListLoadsTheIndentForEditing()
        SaveOneAndSearch()
        ' Single also checks that the search listed exactly one indent.
        browser.Post(browser.Names("RptView", "ImageButton1").Single() & ".", "")
        Assert.Equal({"Paracetamol 500mg"}, browser.Values("TxtItembind"))
        ' Opening loads the indent's serial into hidInSlno, so a later save edits that indent
        ' instead of creating a new one.
        Assert.Equal({"1", "1", "OP Pharmacy"}, {browser.Values("hidInSlno").Single(), browser.Values("indentnumber").Single(), browser.Values("txtOutlet").Single()})
        Assert.Contains("id=""BtnDelete""", browser.Page)
    End Sub

    <Fact>
    Public Sub SupplierAndDoctorChosenBySearchAreSavedAndShownWhenOpened()
        Dim found = Function(kind As String, part As String) CType(CType(New Web.Script.Serialization.JavaScriptSerializer().DeserializeObject(
            browser.Send(browser.Request(Net.Http.HttpMethod.Get, "/Lookup.ashx?kind=" & kind & "&q=" & part))), Object())(0), Dictionary(Of String, Object))
        Dim supplier As Dictionary(Of String, Object) = found("supplier", "Apex"), doctor As Dictionary(Of String, Object) = found("doctor", "Rao")
        browser.Open()
        ' The supplier pair comes after AddItem's own SU1, and the stored line shows the chosen
        ' SU2 taking effect.
        SaveOneAndSearch("txtSupplier", CStr(supplier("name")), "txtSupplierhidden", CStr(supplier("code")),
                         "txtdocname", CStr(doctor("name")), "hiddocode", CStr(doctor("code")))
        ' Supplier and doctor are stored on the detail line, not on the master.
        Assert.Equal({"SU2", "DR1"}, TestDb.Query("SELECT su_code, inc_docode FROM indentdetail").Rows(0).ItemArray)
        browser.Post(browser.Names("RptView", "ImageButton1").Single() & ".", "")
        Assert.Equal({"Apex Pharma Supplies", "Dr. Anita Rao"}, {browser.Values("txtSupplierbind").Single(), browser.Values("txtdocnamebind").Single()})
    End Sub

    <Fact>
    Public Sub CancelMarksTheOpenIndentCancelled()
        SaveOneAndSearch()
        browser.Post(browser.Names("RptView", "ImageButton1").Single() & ".", "")
        ' BtnTepDelete cancels the indent that is open. Once cancelled, opening it again from the
        ' list is refused with a message.
        browser.Post("__EVENTTARGET", "BtnTepDelete")
        Assert.Equal({"Indent cancelled successfully"}, browser.Messages())
        Assert.Equal("Y", Saved().Rows(0)("inc_cancel"))
        browser.Post("btnView", " View [Alt+V]")
        browser.Post("__EVENTTARGET", "btnSearch")
        browser.Post(browser.Names("RptView", "ImageButton1").Single() & ".", "")
        Assert.Equal({"Indent already cancelled"}, browser.Messages())
    End Sub

    <Fact>
    Public Sub NewClearsTheEntry()
        AddItem("IT001", "Paracetamol 500mg", "50")
        ' New clears both the rows and the remarks, even though "urgent" was posted with it.
        browser.Post("btnEntryCancel", " New ", "txtRemarks", "urgent")
        Assert.Empty(browser.Values("TxtItembind"))
        Assert.Contains("<textarea name=""txtRemarks""", browser.Page)
        Assert.DoesNotContain("urgent", browser.Page)
    End Sub

    <Fact>
    Public Sub CloseListReturnsToTheEntry()
        browser.Post("btnView", " View [Alt+V]")
        browser.Post("BtnCancel", " Close ")
        Assert.Contains("id=""DivEntry""", browser.Page)
        Assert.DoesNotContain("id=""DivView""", browser.Page)
    End Sub

    <Fact>
    Public Sub CheckItemPendingOrderAnswersForTheSignedInStore()
        ' The page method passes the store of the signed-in session, so it answers as the data
        ' layer does for ST1.
        Assert.Equal("Purchase order pending for this item: PO PO-101 (pending qty 150)", browser.CallMethod("CheckItemPendingOrder", "{""ItmCode"":""IT002""}"))
    End Sub

    <Fact>
    Public Sub StockInLocationListsStoreAndOutlets()
        Dim answer As String = CStr(browser.CallMethod("StockInLocation", "{""ItmCode"":""IT001"",""ItemName"":""Paracetamol""}"))
        ' Store and outlet stock are shown with two decimals, the same 40 and 15 used in the IT001
        ' sales sum.
        Assert.Contains("<td>Main Pharmacy Store</td><td>Store</td><td style='text-align: right;'>40.00</td>", answer)
        Assert.Contains("<td>Op Pharmacy</td><td>Outlet</td><td style='text-align: right;'>15.00</td>", answer)
    End Sub

    <Fact>
    Public Sub LastThreePurchaseDetailsListsTheLatestThree()
        Dim answer As String = CStr(browser.CallMethod("lastThreePurchaseDetails", "{""ItmCode"":""IT001"",""ItemName"":""P"",""RateRound"":""3"",""QtyRound"":""2""}"))
        ' The order PR-2, PR-1, PR-5 is not the order of the receipt numbers. A RateRound of 3
        ' gives 1.750, and a QtyRound of 2 gives 525.00.
        Assert.Equal({"PR-2", "PR-1", "PR-5"}, Text.RegularExpressions.Regex.Matches(answer, "<td>(PR-\d)</td>").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value))
        Assert.Contains("<td style='text-align: right;'>1.750</td><td style='text-align: right;'>525.00</td>", answer)
    End Sub

    <Fact>
    Public Sub LastXDaysDetailsAnswersForTheSignedInStore()
        Dim answer As String = CStr(browser.CallMethod("LastXDaysDetaisl", "{""ItmCode"":""IT001"",""ItemName"":""P"",""days"":""90"",""RateRound"":""3"",""QtyRound"":""2""}"))
        ' 90 days gives the same 500 purchased and 180 issued as the data-layer test.
        Assert.Contains("<td style='text-align: center;'>500.00</td><td style='text-align: center;'>180.00</td>", answer)
    End Sub

    <Fact>
    Public Sub LoadAjaxGivesTheOffersFreeQuantityAndRate()
        Dim answer As Dictionary(Of String, Object) = browser.CallMethod("LoadAjax", "{""hocode"":""H1"",""ItCode"":""IT001"",""Supplier"":""SU1"",""Quantity"":""250"",""ratedecml"":3}")
        ' For 250 of IT001, supplier SU1 gives 20 free and a rate of 1.600 at three decimals. SU2
        ' has no offer, so its free quantity is "0".
        Assert.Equal({"20", "1.600"}, {answer("FQty"), answer("rate")})
        answer = browser.CallMethod("LoadAjax", "{""hocode"":""H1"",""ItCode"":""IT001"",""Supplier"":""SU2"",""Quantity"":""250"",""ratedecml"":3}")
        Assert.Equal("0", answer("FQty"))
    End Sub

End Class
