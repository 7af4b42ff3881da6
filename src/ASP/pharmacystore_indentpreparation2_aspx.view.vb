Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class pharmacystore_indentpreparation2_aspx
    Inherits Global.PharmacyStore_Indent_Preparation2

    ''' <summary>
    ''' Runs once for each row when the Repeater binds; it fills the row's type box from the
    ''' INC_TYPE column of the row's data item. Convert.ToString turns Nothing or DBNull into an
    ''' empty string, so an empty column shows a blank box, not an error.
    ''' </summary>
    Public Sub __DataBinding__control132(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        ' BindingContainer is the RepeaterItem that holds this control, and its DataItem is the
        ' current row's record. The cast throws InvalidCastException if this handler is ever
        ' attached to a control outside a Repeater item.
        container = CType(target.BindingContainer, RepeaterItem)
        ' DataItem("INC_TYPE") is a late-bound indexed lookup on the Object data item, so the
        ' bound source must expose a string indexer with this column name (for example a
        ' DataRowView); a missing column fails only at bind time.
        target.Value = System.Convert.ToString(container.DataItem("INC_TYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Makes the remark box for one row by handing the ID and this file's remark binding handler to
    ''' __BuildListText, and returns whatever HtmlInputText that helper builds.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control133() As HtmlInputText
        Return __BuildListText("txtRemark", AddressOf __DataBinding__control133)
    End Function

    ''' <summary>
    ''' Same per-row binding pattern as the type box, but it reads the INC_REMARK column into the
    ''' remark input's value.
    ''' </summary>
    Public Sub __DataBinding__control133(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("INC_REMARK"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the read-only user box for one row. Each call makes a new instance, because the item
    ''' template runs once for each repeated row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control134() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ' Tying the control to this page makes URL resolution and template lookups inside the row
        ' work relative to this page.
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtUser"
        ' An empty readonly attribute still renders as readonly="", so the browser blocks editing,
        ' yet the value is still posted back with the form.
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;")
        ' The handler is attached before the Repeater calls DataBind on the item. Without it the
        ' box would render empty.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control134
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies the USC_NAME column into the user box. A null column gives an empty value, for the
    ''' same Convert.ToString reason as the other row bindings.
    ''' </summary>
    Public Sub __DataBinding__control134(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("USC_NAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds a hidden input per row that carries the row's INC_CANCEL flag into the posted form,
    ''' so server or client code can read each row's cancel state without going back to the data
    ''' source.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control135() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCancelStatus"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control135
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies INC_CANCEL into the hidden field as text, so the posted value is the raw column text,
    ''' for example "Y".
    ''' </summary>
    Public Sub __DataBinding__control135(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("INC_CANCEL"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds a literal with two fixed strings and one bound slot, and renders them in the order:
    ''' fixed 0, bound 0, fixed 1. The bound slot therefore lands inside the opening div tag,
    ''' between its class attribute and the closing bracket, where it supplies a style attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control136() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' This fixed piece stops partway through the opening tag on purpose. The tag is finished
        ' by the bound style string and then the next fixed piece.
        ctrl.SetStaticString(0, vbCrLf & "                                            <div class=""LGShadow"" ")
        ' Closes the "Cancelled" div and the cancel-status cell, then opens the 5% cell where the
        ' edit button is added next. This one literal therefore spans two table cells, and moving
        ' it or the button changes which cell the button lands in.
        ctrl.SetStaticString(1, ">" & vbCrLf & "                                                Cancelled</div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 5%; text-align: center;"">" & vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control136
        Return ctrl
    End Function

    ''' <summary>
    ''' Picks the style for the Cancelled badge of each row based on whether the row is cancelled.
    ''' </summary>
    Public Sub __DataBinding__control136(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        ' When INC_CANCEL equals "Y", the badge gets a coloured, rounded background. Any other
        ' value gives display:none. The div is always sent to the browser and only hidden, so
        ' script can still find it. For example, a row with INC_CANCEL "Y" renders <div
        ' class="LGShadow" style='background-color: #AAB4DC; ...'>Cancelled</div>, while "N"
        ' renders the same div with style='display:none;'.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(container.DataItem("INC_CANCEL") = "Y", "style='background-color: #AAB4DC; border-radius: 5px; padding: 3px;'", "style='display:none;'"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the per-row edit button. Clicking it posts back, and the click bubbles up to the
    ''' Repeater's ItemCommand with CommandName "Edit" and this row's INC_SLNO as CommandArgument.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control137() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ' The theme skin is applied before the explicit property settings below, so the values set
        ' here override anything the skin supplies.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ImageButton1"
        ' This relative image path is resolved against the page's folder through the
        ' TemplateControl set above.
        ctrl.ImageUrl = "../Img/Edit.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        ctrl.CommandName = "Edit"
        ctrl.CssClass = "NewButton"
        ctrl.ToolTip = "Edit Item"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control137
        Return ctrl
    End Function

    ''' <summary>
    ''' Puts the row's INC_SLNO into the button's CommandArgument, which is how a command handler
    ''' tells which row was clicked. A null INC_SLNO gives an empty argument.
    ''' </summary>
    Public Sub __DataBinding__control137(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        container = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(container.DataItem("INC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template body: the Repeater runs it once for each data row, passing the new
    ''' RepeaterItem as __ctrl. Controls are added in render order to form one table row with seven
    ''' width-styled cells, so the order of the AddParsedSubObject calls is the column order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control126(ByVal __ctrl As Control)
        Dim slnoHidden As HtmlInputHidden
        Dim cancelLiteral As DataBoundLiteralControl
        Dim editButton As ImageButton
        Dim serialLiteral As DataBoundLiteralControl
        Dim indentNoTextBox, dateTextBox, outletTextBox, typeTextBox, remarkTextBox, userTextBox As HtmlInputText
        Dim cancelHidden As HtmlInputHidden
        Dim parser As IParserAccessor = __ctrl
        ' Opens the row and its first cell. The first cell holds the row's hidden field, serial
        ' literal and indent-number box, added next.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <tr bgcolor=""#f0efef"" id=""lstrow"">" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            "))
        slnoHidden = __BuildControl__control127()
        parser.AddParsedSubObject(slnoHidden)
        serialLiteral = __BuildControl__control128()
        parser.AddParsedSubObject(serialLiteral)
        indentNoTextBox = __BuildControl__control129()
        parser.AddParsedSubObject(indentNoTextBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 7%;"">" & vbCrLf & "                                            "))
        dateTextBox = __BuildControl__control130()
        parser.AddParsedSubObject(dateTextBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 13%;"">" & vbCrLf & "                                            "))
        outletTextBox = __BuildControl__control131()
        parser.AddParsedSubObject(outletTextBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            "))
        typeTextBox = __BuildControl__control132()
        parser.AddParsedSubObject(typeTextBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 35%;"">" & vbCrLf & "                                            "))
        remarkTextBox = __BuildControl__control133()
        parser.AddParsedSubObject(remarkTextBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            "))
        userTextBox = __BuildControl__control134()
        parser.AddParsedSubObject(userTextBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 10%;"">" & vbCrLf & "                                            "))
        ' The last three controls share one cell: the hidden cancel flag, the Cancelled badge
        ' literal and the edit button. The badge literal itself closes this cell and opens the
        ' button's cell.
        cancelHidden = __BuildControl__control135()
        parser.AddParsedSubObject(cancelHidden)
        cancelLiteral = __BuildControl__control136()
        parser.AddParsedSubObject(cancelLiteral)
        editButton = __BuildControl__control137()
        parser.AddParsedSubObject(editButton)
        ' Closes the edit-button cell and the table row. It must stay last so that every row is
        ' well-formed HTML.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Builds the list Repeater. The header is built once per binding, and the item template builds
    ''' each row as described above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRptView() As Repeater
        Dim ctrl As New Repeater()
        ' Stores the instance in the page field so page code can bind RptView and handle its
        ' events.
        RptView = ctrl
        ' CompiledTemplateBuilder wraps a build method as an ITemplate. The Repeater calls it
        ' through InstantiateIn each time it needs a header or item, so each row gets its own set
        ' of controls.
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control125))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control126))
        ctrl.ID = "RptView"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Close button at the bottom of the list section. Its field is set so page code can
    ''' wire its click.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlBtnCancel() As Button
        Dim ctrl As New Button()
        BtnCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "BtnCancel"
        ctrl.CssClass = "NewButton"
        ctrl.Text = " Close "
        ctrl.ToolTip = "Close Window"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the list section. It holds date-range, indent-number and type filters, a search
    ''' button, the RptView list and a close button, in that render order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDivView() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DivView = ctrl
        ctrl.ID = "DivView"
        ' Hidden on the server side, so none of this section is rendered until page code sets
        ' Visible to True. Its child controls still exist, so RptView can be bound while the
        ' section is hidden.
        ctrl.Visible = False
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 96% !important; border: none;")
        Dim fromDateText, toDateText, indentNoTextBox As HtmlInputText
        Dim typeCombo As DropDownList
        Dim searchButton As HtmlInputButton
        Dim viewRepeater As Repeater
        Dim cancelButton As Button
        Dim parser As IParserAccessor = ctrl
        ' The longer fixed markup between the filter controls comes from the page's stored
        ' resource text, given by offset and length, not from inline strings. Each pair must match
        ' that resource exactly.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(64295, 549, True))
        fromDateText = __BuildControltxtDate()
        parser.AddParsedSubObject(fromDateText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(64844, 261, True))
        toDateText = __BuildControltxttoDate()
        parser.AddParsedSubObject(toDateText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(65105, 261, True))
        indentNoTextBox = __BuildControltxtIndentNo()
        parser.AddParsedSubObject(indentNoTextBox)
        ' Inline markup that closes the indent-number cell and adds the "Type" label cell before
        ' the type drop-down.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        Type</td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
        typeCombo = __BuildControlCmbType()
        parser.AddParsedSubObject(typeCombo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        searchButton = __BuildControlbtnSearch()
        parser.AddParsedSubObject(searchButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(65366, 397, True))
        ' The list Repeater sits between two resource literals, which supply the table markup
        ' around its rows.
        viewRepeater = __BuildControlRptView()
        parser.AddParsedSubObject(viewRepeater)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(65763, 292, True))
        cancelButton = __BuildControlBtnCancel()
        parser.AddParsedSubObject(cancelButton)
        ' Closes the list section's div. It must be the section's final child.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden field for the scroll height. Static ClientIDMode keeps its client id exactly
    ''' "hidScrollHeight", so script can find it by that id whatever naming containers enclose it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidScrollHeight() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidScrollHeight = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidScrollHeight"
        ctrl.ClientIDMode = ClientIDMode.Static
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden field for the last edited item. Like the scroll-height field it uses a static client
    ''' id of "hidLastedititem".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidLastedititem() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidLastedititem = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidLastedititem"
        ctrl.ClientIDMode = ClientIDMode.Static
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden net-amount field. It has no Static mode, so its client id follows the page's normal
    ''' ClientIDMode rules and may carry prefixes from enclosing naming containers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnNetAmount() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnNetAmount = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnNetAmount"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the footer's "New" button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnEntryCancel() As Button
        Dim ctrl As New Button()
        btnEntryCancel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnEntryCancel"
        ctrl.CssClass = "NewButton"
        ctrl.Text = " New "
        ctrl.ToolTip = "New"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
        ' AccessKey renders an accesskey attribute, so the browser's access-key combination with N
        ' triggers this button.
        ctrl.AccessKey = "N"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the footer's View button. Its V access key matches the "[Alt+V]" in its caption.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnView() As Button
        Dim ctrl As New Button()
        btnView = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnView"
        ctrl.CssClass = "NewButton"
        ctrl.Text = " View [Alt+V]"
        ctrl.ToolTip = "View"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
        ctrl.AccessKey = "V"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Save button. It is one of the controls listed in the async triggers below, so its
    ''' Click causes a partial postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As Button
        Dim ctrl As New Button()
        btSave = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btSave"
        ' Two CSS classes are set. "eventSave" is a second class alongside the common NewButton
        ' style.
        ctrl.CssClass = "NewButton eventSave"
        ctrl.Text = " Save[Alt+S] "
        ctrl.ToolTip = "Save [Alt+S]"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the server-side Delete button. It fires ServerClick, not Click, because it is an
    ''' HtmlInputButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlBtnDelete() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        BtnDelete = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "BtnDelete"
        ' Visible False means the button is not rendered at all until server code turns it on.
        ctrl.Visible = False
        ctrl.Value = "Delete"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 5px; width: 100px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds a second Delete button that is always rendered.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlBtnTepDelete() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        BtnTepDelete = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "BtnTepDelete"
        ctrl.Value = "Delete"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ' It is hidden only by CSS display:none, so client script can reveal it without a round
        ' trip. The other Delete button, by contrast, needs server code to set Visible.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 5px; width: 100px; display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the footer's Close button, which is included in the async triggers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlBtnClose() As Button
        Dim ctrl As New Button()
        BtnClose = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "BtnClose"
        ctrl.CssClass = "NewButton"
        ctrl.Text = " Close[Alt+C] "
        ctrl.ToolTip = "Close"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Print button. It is included in the async triggers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnPrint() As Button
        Dim ctrl As New Button()
        btnPrint = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnPrint"
        ctrl.CssClass = "NewButton"
        ctrl.Text = " Print "
        ctrl.ToolTip = "Print [Alt+P]"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px")
        ' PrintInfo() runs in the browser before the postback. Because there is no "return" before
        ' it, the postback goes ahead whatever the function returns.
        ctrl.OnClientClick = "PrintInfo();"
        ' The button is not rendered until server code sets Visible to True.
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden field for hdnpramQtnbased, reachable from page code through its field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnpramQtnbased() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnpramQtnbased = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnpramQtnbased"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the fixed footer bar. It holds the hidden state fields and the action buttons, in
    ''' render order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivFooterTools() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divFooterTools = ctrl
        ctrl.ID = "divFooterTools"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
        ' The style string keeps its embedded line breaks. Browsers treat them as whitespace
        ' inside the CSS.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: fixed;" & vbCrLf & "                        bottom: -4px; left: -20px; background-color: #f1f1f1; width: 100%; padding: 13px;" & vbCrLf & "                        text-align: right;")
        Dim scrollHeightHidden As HtmlInputHidden
        Dim printButton As Button
        Dim qtnBasedHidden, lastEditHidden, netAmountHidden As HtmlInputHidden
        Dim entryCancelButton, viewButton, saveButton As Button
        Dim deleteButton, tempDeleteButton As HtmlInputButton
        Dim closeButton As Button
        Dim parser As IParserAccessor = ctrl
        ' Whitespace literals between controls reproduce the markup's spacing. They don't affect
        ' behaviour, but they are part of the child index order.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                        "))
        scrollHeightHidden = __BuildControlhidScrollHeight()
        parser.AddParsedSubObject(scrollHeightHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        lastEditHidden = __BuildControlhidLastedititem()
        parser.AddParsedSubObject(lastEditHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        netAmountHidden = __BuildControlhdnNetAmount()
        parser.AddParsedSubObject(netAmountHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        ' The buttons are added left to right as New, View, Save, the two Delete buttons, Close
        ' and Print. Because the bar is right-aligned, this order is the on-screen order.
        entryCancelButton = __BuildControlbtnEntryCancel()
        parser.AddParsedSubObject(entryCancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        viewButton = __BuildControlbtnView()
        parser.AddParsedSubObject(viewButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        saveButton = __BuildControlbtSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        deleteButton = __BuildControlBtnDelete()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        tempDeleteButton = __BuildControlBtnTepDelete()
        parser.AddParsedSubObject(tempDeleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        closeButton = __BuildControlBtnClose()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        printButton = __BuildControlbtnPrint()
        parser.AddParsedSubObject(printButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        qtnBasedHidden = __BuildControlhdnpramQtnbased()
        parser.AddParsedSubObject(qtnBasedHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the main content div. It holds the entry section, the list section and the footer
    ''' bar, in that order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivmaincontents() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divmaincontents = ctrl
        ' TemplateControl is set because this div is created inside a template, not directly on
        ' the page.
        ctrl.TemplateControl = Me
        ctrl.ID = "divmaincontents"
        Dim entryDiv, viewDiv, footerDiv As HtmlGenericControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ' The entry section is added first and the list section second. The list section starts
        ' invisible, so only one of the two normally shows.
        entryDiv = __BuildControlDivEntry()
        parser.AddParsedSubObject(entryDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        viewDiv = __BuildControlDivView()
        parser.AddParsedSubObject(viewDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        footerDiv = __BuildControldivFooterTools()
        parser.AddParsedSubObject(footerDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Template body that receives the container as __ctrl and adds the mode-type hidden field
    ''' followed by the main content div.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As Control)
        Dim modeTypeHidden As HtmlInputHidden
        Dim mainContentsDiv As HtmlGenericControl
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        modeTypeHidden = __BuildControlhdnmodetype()
        parser.AddParsedSubObject(modeTypeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        mainContentsDiv = __BuildControldivmaincontents()
        parser.AddParsedSubObject(mainContentsDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' Each AsyncPostBackTrigger names a control by its ID and one of its events. EventName must
    ''' match the control's real event name, or the trigger raises an error at runtime.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control139() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' btSave is a Button, so its event is "Click".
        trigger.ControlID = "btSave"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control140() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BtnDelete"
        ' BtnDelete is an HtmlInputButton, whose server event is "ServerClick", not "Click".
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' Trigger that makes BtnClose's Click an async postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control141() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BtnClose"
        trigger.EventName = "Click"
        Return trigger
    End Function

    ''' <summary>
    ''' Trigger for btnPrint's Click. It is registered even while the button is invisible.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control142() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnPrint"
        trigger.EventName = "Click"
        Return trigger
    End Function

    ''' <summary>
    ''' Fills an UpdatePanel trigger collection with the four async triggers: save, delete, close
    ''' and print. Clicks on those buttons then refresh the panel through a partial postback instead
    ''' of reloading the whole page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control138(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim saveTrigger As AsyncPostBackTrigger = __BuildControl__control139()
        __ctrl.Add(saveTrigger)
        Dim deleteTrigger As AsyncPostBackTrigger = __BuildControl__control140()
        __ctrl.Add(deleteTrigger)
        Dim closeTrigger As AsyncPostBackTrigger = __BuildControl__control141()
        __ctrl.Add(closeTrigger)
        Dim printTrigger As AsyncPostBackTrigger = __BuildControl__control142()
        __ctrl.Add(printTrigger)
    End Sub

End Class
End Namespace
