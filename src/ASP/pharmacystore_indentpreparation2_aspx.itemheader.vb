Option Explicit On

Namespace ASP
Partial Public Class pharmacystore_indentpreparation2_aspx
    Inherits Global.PharmacyStore_Indent_Preparation2

    '''<summary>
    '''__BuildControlDivFunctionKeys method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDivFunctionKeys() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Builds the function-key strip. It is a div that holds a block of static markup, then the
        ' purchase-days child, then label text, so the days figure renders just before the words
        ' that describe it.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim partfunctionkeys As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ' Stores the new div in the page's DivFunctionKeys member before any content is added, so
        ' page code can reach this same instance later. Calling this builder again would point
        ' that member at a fresh div.
        Me.DivFunctionKeys = __ctrl
        __ctrl.ID = "DivFunctionKeys"
        ' The empty class value still renders as class="". It is written through
        ' IAttributeAccessor because HtmlGenericControl has no dedicated class property.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        ' The style value carries a line break and indentation from the markup. CSS treats that
        ' whitespace as a separator, so all four declarations still apply, including the negative
        ' top margin that lifts the strip by 20 pixels.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 97.5%; margin-left: 1.2%;" & vbCrLf &
                    "                            margin-top: -20px; color: black;")
        ' Children appended through IParserAccessor render in the order they are added: markup
        ' block, purchase-days child, label text.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' Adds a fixed block of static markup held in the page's resource rather than in an inline
        ' string. The numeric arguments select that block, so changing them changes which markup
        ' appears.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(60451, 779, True))
        ' The purchase-days child comes from its own builder and is inserted here, between the
        ' markup block and the "Days Purchased and Issued Quantity" label.
        partfunctionkeys = Me.__BuildControlSpnPurchaseDays()
        __parser.AddParsedSubObject(partfunctionkeys)
        ' The &nbsp; entities join the label words so the browser cannot wrap them onto separate
        ' lines.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;Days&nbsp;Purchased&nbsp;and&nbsp;Issued&nbsp;Quantity" & vbCrLf & "                            </div>" & vbCrLf & "                        "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControltxtItemSearch method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtItemSearch() As System.Web.UI.HtmlControls.HtmlInputText
        ' Creates the free-text item search box and stores it in the page's txtItemSearch member,
        ' so page code can read what the user typed.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        Me.txtItemSearch = __ctrl
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        ' Selecting the whole value on focus means new keystrokes replace the previous term
        ' instead of appending to it. For example, focusing a box that holds "para" and typing
        ' "amox" leaves "amox".
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
        ' The ID is assigned after the attributes. It is the name server and client code use to
        ' find this input, and it must stay unique within its naming container.
        __ctrl.ID = "txtItemSearch"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControldivItemSearch method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivItemSearch() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Builds the search panel: a caption, then the search box, then trailing whitespace, in
        ' that render order.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim parttxtItemSearch As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ' Keeps a reference in divItemSearch so page code can address the panel as a whole.
        Me.divItemSearch = __ctrl
        __ctrl.ID = "divItemSearch"
        ' Width 20% with float:left lets the following content flow to the right of the panel.
        ' nowrap keeps the caption and the 90%-wide box on one line rather than dropping the box
        ' below the caption.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 20%; float: left; white-space: nowrap;" & vbCrLf & "                                color: #000; margin-top: 0; margin-bottom: 1px;")
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                Focus to an item :" & vbCrLf & "                                "))
        ' The search-box builder assigns txtItemSearch as a side effect, so building this panel is
        ' what gives that member its value.
        parttxtItemSearch = Me.__BuildControltxtItemSearch()
        __parser.AddParsedSubObject(parttxtItemSearch)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control19 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Creates the header cell for the Item column as a th element, not a td, and returns it
        ' for the caller to attach.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        ' Records this page as the template that contains the cell, because the cell is created
        ' inside a routine that fills a supplied container rather than being placed directly in
        ' the page tree.
        __ctrl.TemplateControl = Me
        ' The text columns (Item, Combination, Supplier, Manufacturer, Doctor) are left-aligned.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: left;")
        ' Header IDs must stay unique within the container they are built into, because duplicate
        ' IDs in one naming container cause a run-time error.
        __ctrl.ID = "thitem"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' The caption is wrapped in line breaks and indentation. HTML collapses that whitespace,
        ' so only the word Item shows.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Item" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control20 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Combination column header. It has the same shape as the Item header and differs only in
        ' ID and caption.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: left;")
        __ctrl.ID = "thcomb"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Combination" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control21 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Supplier column header, left-aligned like the other text columns.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: left;")
        __ctrl.ID = "thsup"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Supplier" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control22 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Manufacturer column header, the fourth column in the header row.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: left;")
        __ctrl.ID = "thmanuf"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Manufacturer" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control23 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Doctor column header, the last of the left-aligned text columns.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: left;")
        __ctrl.ID = "thdoc"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Doctor" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control24 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Store Stock header. From this column on, the visible headers are right-aligned so they
        ' line up with numeric values.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        ' Right alignment starts here and continues through Sales Qty.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
        __ctrl.ID = "thstorestk"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Store Stock" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control25 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Location Stock header, placed directly after Store Stock.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
        __ctrl.ID = "thlocstock"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Location Stock" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control26 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Quantity header, right-aligned with the other numeric columns.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
        __ctrl.ID = "thqty"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Quantity" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control27 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
        ' IDs here mix casing (thFree, thRate) with all-lower-case ones (thqty). Client-side
        ' lookups by id are case-sensitive, so use each ID exactly as written.
        __ctrl.ID = "thFree"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Free" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control28 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Rate header, which sits between Free and Disc(%).
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
        __ctrl.ID = "thRate"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Rate" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control29 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
        ' The parentheses and percent sign are plain literal text in the caption and need no
        ' encoding.
        __ctrl.ID = "thDiscount"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Disc(%)" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control30 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
        ' The ID thValue heads the column captioned Mrp, so client code must use thValue to reach
        ' this header.
        __ctrl.ID = "thValue"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Mrp" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control31 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control31() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Sales Qty header, the last visible column.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
        __ctrl.ID = "thSales"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Sales Qty" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control32 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control32() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        ' display:none keeps the Date header in the markup but hides it on screen, so scripts can
        ' still find thDate. A matching body cell needs the same hiding, or the visible columns
        ' shift by one.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        __ctrl.ID = "thDate"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Date" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control33 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control33() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Unit header, hidden the same way as Date.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        __ctrl.ID = "thunit"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        Unit" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control18 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control18(ByVal __ctrl As System.Web.UI.Control)
        ' Fills a supplied container with the header row: a leading static block, fifteen header
        ' cells in column order with whitespace between them, and a closing static block. The
        ' local variable numbers do not follow column order. Only the sequence of
        ' AddParsedSubObject calls decides it, so moving a call moves the column, and the row
        ' cells must move to match.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' Leading markup from the page resource, emitted before the first header cell.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61230, 496, True))
        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlTableCell
        ' Item is the first column.
        __ctrl1 = Me.__BuildControl__control19()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl8 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl8 = Me.__BuildControl__control20()
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl9 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl9 = Me.__BuildControl__control21()
        __parser.AddParsedSubObject(__ctrl9)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl10 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl10 = Me.__BuildControl__control22()
        __parser.AddParsedSubObject(__ctrl10)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl11 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl11 = Me.__BuildControl__control23()
        __parser.AddParsedSubObject(__ctrl11)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl12 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl12 = Me.__BuildControl__control24()
        __parser.AddParsedSubObject(__ctrl12)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl13 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl13 = Me.__BuildControl__control25()
        __parser.AddParsedSubObject(__ctrl13)
        ' This separator holds two line breaks where the others hold one. It only adds whitespace
        ' and does not change the layout.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    " & vbCrLf & "                                                    "))
        Dim __ctrl14 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl14 = Me.__BuildControl__control26()
        __parser.AddParsedSubObject(__ctrl14)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl15 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl15 = Me.__BuildControl__control27()
        __parser.AddParsedSubObject(__ctrl15)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl2 = Me.__BuildControl__control28()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl3 = Me.__BuildControl__control29()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    " & vbCrLf & "                                                    "))
        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl4 = Me.__BuildControl__control30()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl5 = Me.__BuildControl__control31()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlTableCell
        ' The two hidden headers, Date and then Unit, come last, after every visible column.
        __ctrl6 = Me.__BuildControl__control32()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl7 = Me.__BuildControl__control33()
        __parser.AddParsedSubObject(__ctrl7)
        ' Closing static block from the page resource. It must remain the final child so it
        ' renders after the Unit header.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61726, 452, True))
    End Sub

    '''<summary>
    '''__BuildControl__control35 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control35() As System.Web.UI.DataBoundLiteralControl
        ' Emits the opening of each repeated row as raw text with one data-bound slot: a row tag
        ' carrying a data-slno attribute, then the start of the serial-number cell.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        ' The arguments (2, 1) reserve two static strings and one bound string. Rendering
        ' interleaves them as static 0, bound 0, static 1, so the serial lands between data-slno='
        ' and its closing quote.
        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.TemplateControl = Me
        ' This static text leaves the attribute quote open. The start of static string 1 closes
        ' it.
        __ctrl.SetStaticString(0, vbCrLf & "                                        <tr data-slno='")
        ' The tr and td tags opened in this text are not closed within this control, so the
        ' controls added after it render inside them.
        __ctrl.SetStaticString(1, "' bgcolor=""#f0efef"" id=""lstrow"">" & vbCrLf & "                                            <td style=""text-align: right; width: 2%;"" id=""tdslno"">" & vbCrLf & "                                                ")
        ' The bound string is filled in only when data binding runs. Without a DataBind call, the
        ' slot renders empty and the row shows data-slno=''.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control35
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control35 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Supplies the serial number for the row currently being bound.
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        ' The cast assumes the control sits inside a Repeater item. Inside any other binding
        ' container, the cast throws an InvalidCastException.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex is zero-based, so adding 1 gives a one-based serial. For example, the third
        ' row has index 2 and renders data-slno='3'.
        target.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control36 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control36() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Hidden input that sends the row's serial number back with the form post.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "slnohidden"
        ' Wired to its own binding handler, which computes the same value as the row attribute and
        ' the visible serial box.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control36
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control36 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Uses the same ItemIndex + 1 rule as the row attribute, so on the first row all three
        ' serial copies read 1.
        target.Value = System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control37 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control37() As System.Web.UI.HtmlControls.HtmlInputText
        ' Visible, read-only box showing the row number.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' An empty readonly attribute is enough, because HTML treats readonly as a boolean
        ' attribute that applies whenever it is present.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "input_allocate4")
        __ctrl.ID = "txtSlno"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control37
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control37 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Converted with CurrentCulture. For a small non-negative integer such as 12, this yields
        ' plain digits with no separators.
        target.Value = System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control39 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control39() As System.Web.UI.HtmlControls.HtmlInputText
        ' Read-only text box that displays the item name of the bound row.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "TxtItembind"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "input_allocate4 clsspecifictxt")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 95%;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
        ' readonly prevents typing, so the value shown can only change through binding or script.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control39
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control39 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Copies the row's Item value into the visible box.
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The DataItem("Item") lookup is late-bound. It resolves at run time against whatever
        ' object the Repeater was bound to and fails if that object has no Item member.
        ' Convert.ToString turns Nothing or DBNull into an empty string, so a missing value shows
        ' a blank box rather than raising an error.
        target.Value = System.Convert.ToString(container.DataItem("Item"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control40 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control40() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Hidden companion that keeps the row's Itemcode alongside the displayed name, so the code
        ' travels with the form even though it is never shown.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "TxtItembindhidden"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control40
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control40 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The lookup key here is Itemcode, not the Item key used by the visible box, so the name
        ' and the code come from two separate fields of the same data item.
        target.Value = System.Convert.ToString(container.DataItem("Itemcode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control41 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control41() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Hidden field holding a second copy of the Item value, so code reading the posted form
        ' can take the name from a hidden input.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hiditname"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control41
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control41 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Same Item lookup and the same empty-on-null behaviour as the visible box.
        target.Value = System.Convert.ToString(container.DataItem("Item"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control42 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control42() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Hidden field for the row's ITN_SLNO value.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidItnSlno"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control42
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control42 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ITN_SLNO is read from the bound data and is independent of the ItemIndex-based serial
        ' stored in slnohidden, so the two values can differ.
        target.Value = System.Convert.ToString(container.DataItem("ITN_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control43 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control43() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Hidden field for the row's ITN_STRIP value.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hiditnstrip"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control43
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control43 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Like the other fields, this becomes an empty string when ITN_STRIP is null in the data.
        target.Value = System.Convert.ToString(container.DataItem("ITN_STRIP"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control38 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control38() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Builds the Item cell of a row: the visible name box followed by four hidden fields, with
        ' the cell's tooltip bound to the item name.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: left;")
        __ctrl.ID = "tditem"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' The whitespace literals between inputs only affect the source layout. The inputs still
        ' sit inline inside the cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl1 = Me.__BuildControl__control39()
        ' Child order is render order: the visible box first, then TxtItembindhidden, hiditname,
        ' hidItnSlno and hiditnstrip.
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl2 = Me.__BuildControl__control40()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl3 = Me.__BuildControl__control41()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl4 = Me.__BuildControl__control42()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl5 = Me.__BuildControl__control43()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        ' The handler is attached after the children are built. DataBind on the cell raises this
        ' handler for the cell first and then binds the children, so the title and all five inputs
        ' are filled in one pass.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control38
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control38 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Sets the cell's title to the item name, so the full name appears as a tooltip when the
        ' 95%-wide box is too narrow to show it.
        Dim target As System.Web.UI.HtmlControls.HtmlTableCell
        target = CType(sender, System.Web.UI.HtmlControls.HtmlTableCell)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The title comes from the same Item field as the box and is converted the same way, so a
        ' null item gives an empty title attribute.
        CType(target, System.Web.UI.IAttributeAccessor).SetAttribute("title", System.Convert.ToString(container.DataItem("Item"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

End Class
End Namespace
