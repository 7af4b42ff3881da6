Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ' The entry area (DivEntry with the item repeater's footer) and the list's search controls and rows.
    Partial Public Class pharmacystore_indentpreparation2_aspx
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Builds the last data cell of the footer entry row, a td with id tddunit that wraps the
        ''' txtUnit box from __BuildControl__control115. The display: none style hides it from the
        ''' user, but the cell and its box are still written into the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            __ctrl.ID = "tddunit"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Whitespace literals like this one only keep the rendered HTML indented as in the
            ' page markup. Dropping them changes the HTML text, not what the row does.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildControl__control115())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return __ctrl
        End Function

        ''' <summary>A hidden input of the footer's last cell (hidFootItemSlno, HidSaved, hidRemoved).</summary>
        <DebuggerNonUserCode()>
        Private Function __BuildFooterHidden(id As String) As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Each call creates a new control. The footer row builds it once per footer it
            ' renders, so every ID passed in must be used only once per row, or two controls in
            ' the footer's naming container would clash.
            __ctrl.ID = id
            Return __ctrl
        End Function

        ''' <summary>An image button of the footer's last cells (imgAdd, ImageButton4).</summary>
        <DebuggerNonUserCode()>
        Private Function __BuildFooterButton(id As String, imageUrl As String, commandName As String, toolTip As String) As ImageButton
            Dim __ctrl As ImageButton
            __ctrl = New ImageButton()
            __ctrl.TemplateControl = Me
            ' Applies the page's stylesheet-theme skin for ImageButton first. The ImageUrl,
            ' CssClass, ToolTip and CommandName set on the lines below then override any skin
            ' value for the same property.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = id
            ' A relative path such as ../Img/OK.png is taken from the folder of the page, so
            ' moving the page changes which image file is found.
            __ctrl.ImageUrl = imageUrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            ' A click on a button inside a repeater item bubbles up as the repeater's ItemCommand,
            ' carrying this CommandName ("AddRow" or "ClearTxt"). Any handler has to compare
            ' against the exact string passed in here.
            __ctrl.CommandName = commandName
            __ctrl.CssClass = "NewButton"
            __ctrl.ToolTip = toolTip
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the repeater's footer item, passed in as __ctrl, with the entry row: a serial
        ''' cell, fifteen server-side data cells, a cell with the add button and three hidden
        ''' inputs, and a cell with the clear button. The repeater calls it through FooterTemplate
        ''' each time it builds its items.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control79(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <tr bgcolor=""#f0efef"" id=""lstrow"">" & vbCrLf & "                                            <td style=""width: 2%; text-align: right;"" id=""tdftslno"">" & vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildControl__control80())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            "))
            ' Array order is the rendered column order: tdditem, tddcomb, tddsup, tddmanuf,
            ' tdddoc, tddstorestk, tddlocstock, tddqty, tddFree, tddRate, tddDiscPer, tddValue,
            ' tddSales, then the hidden tddDate and tddunit. Reordering the array reorders the
            ' columns in the browser.
            Dim __cells() As HtmlTableCell = {Me.__BuildControl__control81(), Me.__BuildControl__control86(), Me.__BuildControl__control88(),
                Me.__BuildControl__control91(), Me.__BuildControl__control93(), Me.__BuildControl__control96(), Me.__BuildControl__control98(),
                Me.__BuildControl__control100(), Me.__BuildControl__control102(), Me.__BuildControl__control104(), Me.__BuildControl__control106(),
                Me.__BuildControl__control108(), Me.__BuildControl__control110(), Me.__BuildControl__control112(), Me.__BuildControl__control114()}
            ' Each cell is followed by one whitespace literal, so the last one comes right before
            ' the literal td text on the next line.
            For Each __cell As HtmlTableCell In __cells
                __parser.AddParsedSubObject(__cell)
                __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Next
            ' The last two cells are plain literal markup rather than HtmlTableCell controls. They
            ' have no server ID, and code-behind can reach only the hidden inputs and buttons
            ' placed inside them.
            __parser.AddParsedSubObject(New LiteralControl("<td class='' style=""text-align: center;"">" & vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildFooterHidden("hidFootItemSlno"))
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildFooterButton("imgAdd", "../Img/OK.png", "AddRow", "Add Item"))
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ' HidSaved and hidRemoved share the add button's cell with hidFootItemSlno. All three
            ' are hidden inputs, so their values are posted with the form.
            __parser.AddParsedSubObject(Me.__BuildFooterHidden("HidSaved"))
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildFooterHidden("hidRemoved"))
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='' style=""text-align: center;"">" & vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildFooterButton("ImageButton4", "../Img/Clear.png", "ClearTxt", "Clear"))
            ' This literal closes the row, the tbody and the table. The repeater always renders
            ' its footer after the header and items, so the opening tags for these closing ones
            ' have to come earlier in the repeater's output.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        </tbody> </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptAddItems() As Repeater
            ' Stores the repeater in the RptAddItems field before attaching its templates, so page
            ' code reaches it through that field. Each CompiledTemplateBuilder wraps a build
            ' method: the header and footer methods run once and the item method runs once per
            ' data item whenever the repeater creates its items, each run making fresh controls.
            Dim __ctrl As Repeater
            __ctrl = New Repeater()
            Me.RptAddItems = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control34))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control79))
            __ctrl.ID = "RptAddItems"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_medIssueList() As HtmlGenericControl
            ' The div_medIssueList block holds nothing but the RptAddItems repeater, with
            ' whitespace on either side. Its class and inline style set the box look and let it
            ' take the full width.
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.div_medIssueList = __ctrl
            __ctrl.ID = "div_medIssueList"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_lft LGBorder LGShadow")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "box-sizing: border-box;" & vbCrLf & "                                float: left; overflow: hidden; border: none; width: 100%;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlRptAddItems())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBillingGridDiv() As HtmlGenericControl
            ' The BillingGridDiv container renders the item search area first and the repeater
            ' block second, then a div with class Clear. Child order here is render order.
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.BillingGridDiv = __ctrl
            __ctrl.ID = "BillingGridDiv"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "overflow: hidden; border: none;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __parser.AddParsedSubObject(Me.__BuildControldivItemSearch())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __parser.AddParsedSubObject(Me.__BuildControldiv_medIssueList())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""Clear"">" & vbCrLf & "                </div>" & vbCrLf & "            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivEntry() As HtmlGenericControl
            ' Builds the entry area. The load button, hidden values, sales-range boxes and
            ' IndentDataDiv are all built first by the array initializer, then added in array
            ' order with a whitespace literal before each. After them come a spacer div, hdnMode,
            ' the function-key div and BillingGridDiv.
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.DivEntry = __ctrl
            __ctrl.ID = "DivEntry"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 100% !important;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            Dim __children() As Control = {Me.__BuildControlBtnloadStockInOutLetOrStore(), Me.__BuildControlhidReorderLevel(), Me.__BuildControlhidorderprepqty(),
                Me.__BuildControltxtslsfrom(), Me.__BuildControltxtslsfto(), Me.__BuildControlhidMedType(), Me.__BuildControlhdnQtyDecimal(),
                Me.__BuildControlhidrateDecimal(), Me.__BuildControlhdnExcludeItems(), Me.__BuildControlIndentDataDiv()}
            For Each __child As Control In __children
                __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
                __parser.AddParsedSubObject(__child)
            Next
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""spacerdiv"">" & vbCrLf & "            </div>" & vbCrLf & "            "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnMode())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            __parser.AddParsedSubObject(Me.__BuildControlDivFunctionKeys())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            __parser.AddParsedSubObject(Me.__BuildControlBillingGridDiv())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""Clear"">" & vbCrLf & "            </div>" & vbCrLf & "        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDate() As HtmlInputText
            ' The page-level date box. The string passed to NewCal in onclick names this box's id,
            ' so changing ID without changing that string breaks the calendar link.
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtDate = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('txtDate','ddmmyyyy')")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 75px;")
            __ctrl.ID = "txtDate"
            ' Selecting the text on focus means the next keystroke replaces the whole value
            ' instead of inserting into it.
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxttoDate() As HtmlInputText
            ' Same setup as txtDate for the end of the date range. Its onclick passes 'txttoDate',
            ' which has to stay equal to this box's id.
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txttoDate = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('txttoDate','ddmmyyyy')")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 75px;")
            __ctrl.ID = "txttoDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtIndentNo() As HtmlInputText
            ' The indent-number search box carries no key filter or length limit, so any text
            ' typed is accepted as entered.
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtIndentNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtIndentNo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCmbType() As DropDownList
            Dim __ctrl As DropDownList
            __ctrl = New DropDownList()
            Me.CmbType = __ctrl
            ' The skin is applied before CssClass and the width style below, so those explicit
            ' settings take precedence over the skin.
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("name", "CmbType")
            CType(__ctrl, IAttributeAccessor).SetAttribute("size", "1")
            __ctrl.ID = "CmbType"
            __ctrl.CssClass = "Mandatory"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 200px;")
            ' The same three items as IndentTypeDdl: Select, Specific (selected) and Based on Sales.
            Me.__BuildControl__control14(__ctrl.Items)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As HtmlInputButton
            ' The type="button" input does not submit the form on click by itself. Any round trip
            ' depends on script or a server-side click handler.
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            Me.btnSearch = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.Value = "Retrieve"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            __ctrl.ID = "btnSearch"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 0.02%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control125(ByVal __ctrl As Control)
            ' Writes a block of static markup kept as a page resource instead of an inline string.
            ' The two numbers give that block's position and size, so they must stay paired with
            ' the resource.
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(62178, 2117, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control127() As HtmlInputHidden
            ' One hidden hidSlno per list row. Its value is empty until data binding runs the
            ' handler registered below.
            Dim __ctrl As New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSlno"
            AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control127
            Return __ctrl
        End Function

        ''' <summary>
        ''' Reads INC_SLNO from the row the repeater is binding, found through the RepeaterItem in
        ''' BindingContainer. The column is read by name with late binding, and a DBNull value
        ''' converts to an empty string.
        ''' </summary>
        Public Sub __DataBinding__control127(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("INC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As DataBoundLiteralControl
            ' The two arguments mean two static strings and one data-bound string, rendered
            ' alternately as static 0, bound 0, static 1. For the third row that gives the
            ' whitespace, then "3", then the closing td and the opening of the 10%-wide td.
            Dim __ctrl As New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            ")
            AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control128
            Return __ctrl
        End Function

        Public Sub __DataBinding__control128(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' ItemIndex counts from zero, so adding 1 gives a one-based serial. For example, index
            ' 0 shows "1" and index 2 shows "3", following the order of the bound data.
            target.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>A read-only text cell of the indent list, bound to one column by the handler given.</summary>
        Private Function __BuildListText(id As String, handler As EventHandler) As HtmlInputText
            Dim __ctrl As New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = id
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            ' A readonly box can't be typed in but is still posted with the form, unlike the
            ' disabled boxes of the entry row.
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            ' The value is filled only when the repeater is data-bound and this handler runs.
            ' Without a DataBind call the box renders empty.
            AddHandler __ctrl.DataBinding, handler
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control129() As HtmlInputText
            ' Shows the IN_NO column of the bound row in a read-only box with id txtInNo.
            Return __BuildListText("txtInNo", AddressOf __DataBinding__control129)
        End Function

        Public Sub __DataBinding__control129(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            ' Casts BindingContainer inline to reach the current RepeaterItem, then formats IN_NO
            ' with the current culture.
            target.Value = System.Convert.ToString(CType(target.BindingContainer, RepeaterItem).DataItem("IN_NO"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As HtmlInputText
            Return __BuildListText("txtInDate", AddressOf __DataBinding__control130)
        End Function

        Public Sub __DataBinding__control130(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            ' IND_DATE is passed through the page's DateCheck before being converted to text, so
            ' the box shows whatever DateCheck returns for the raw column value.
            target.Value = System.Convert.ToString(Me.DateCheck(CType(target.BindingContainer, RepeaterItem).DataItem("IND_DATE")), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control131() As HtmlInputText
            Return __BuildListText("txtOutletName", AddressOf __DataBinding__control131)
        End Function

        Public Sub __DataBinding__control131(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            ' Writes the OUC_DESC column of the current row into txtOutletName.
            target.Value = System.Convert.ToString(CType(target.BindingContainer, RepeaterItem).DataItem("OUC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control132() As HtmlInputText
            ' The type box follows the same read-only pattern, filled by __DataBinding__control132
            ' during binding.
            Return __BuildListText("txtType", AddressOf __DataBinding__control132)
        End Function

    End Class

End Namespace
