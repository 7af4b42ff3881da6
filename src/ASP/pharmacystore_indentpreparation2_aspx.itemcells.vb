Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_indentpreparation2_aspx
    Inherits Global.PharmacyStore_Indent_Preparation2

    '''<summary>
    '''__BuildControl__control45 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control45() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only text input that goes inside the tdcomb cell. The control44 cell
        ' builder calls this and adds the result as its child. The DataBinding handler attached
        ' below then fills the input's value once for every repeater row.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ' Every repeater row gets its own copy with this same ID. RepeaterItem is a naming
        ' container, so the rendered client IDs differ per row, and server code reaches a given
        ' row's copy through that row's item.
        ctrl.ID = "txtCombbind"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("class") = "input_allocate4"
        ctrl.Attributes("style") = "width: 95%;"
        ctrl.Attributes("autofill") = "off"
        ' The readonly attribute stops the user from editing the text in the browser. The browser
        ' still posts the value back with the form.
        ctrl.Attributes("readonly") = "readonly"
        ' The handler runs when DataBind reaches this control, which happens once per row while
        ' the repeater binds each data item. Without it the input would render with an empty
        ' value.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control45

        Return ctrl
    End Function

    Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Copies the current row's CMC_DESC column into the input's value. This runs on each
        ' DataBind of the row.
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        ' BindingContainer is the RepeaterItem of the row being bound. The cast throws
        ' InvalidCastException if this control is placed in a template whose binding container is
        ' not a RepeaterItem.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is typed as Object, so the ("CMC_DESC") index is resolved by late binding on
        ' the row object, and a column the row lacks fails at run time. A DBNull value converts to
        ' an empty string, so the input shows nothing.
        target.Value = Convert.ToString(container.DataItem("CMC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control44 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control44() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the tdcomb table cell. The order of the AddParsedSubObject calls below sets the
        ' child order, and so the render order: leading whitespace, the control45 input, then
        ' trailing whitespace.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ' Makes this page the cell's template control, the same way as every cell built in this
        ' class.
        ctrl.TemplateControl = Me

        Dim parser As System.Web.UI.IParserAccessor

        ' AddParsedSubObject is called through the IParserAccessor interface, because the control
        ' implements that member explicitly rather than publicly.
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        ' The literal holds the markup's line break and indentation, so the rendered HTML keeps
        ' the same whitespace between the td tag and the input.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
        ctrl1 = Me.__BuildControl__control45()
        parser.AddParsedSubObject(ctrl1)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        ctrl.ID = "tdcomb"
        ctrl.Attributes("style") = "text-align: left;"
        ' The cell's own DataBinding handler sets its tooltip. The child input binds separately
        ' through its own handler.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control44

        Return ctrl
    End Function

    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlTableCell

        target = CType(sender, System.Web.UI.HtmlControls.HtmlTableCell)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The title attribute repeats CMC_DESC, so hovering over the cell shows the full text even
        ' when the 95%-wide input is too narrow to display it. A DBNull value yields an empty
        ' title.
        target.Attributes("title") = Convert.ToString(container.DataItem("CMC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control47 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control47() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the supplier text input. Unlike the other visible text inputs in these cells, it
        ' has no readonly attribute and an empty class, so the user can type into it.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ctrl.ID = "txtSupplierbind"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("class") = ""
        ctrl.Attributes("style") = "width: 90%;"
        ctrl.Attributes("autofill") = "off"
        ' Binding fills this input from the Supplier column, in the same way as the other inputs.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control47

        Return ctrl
    End Function

    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The visible text comes from the Supplier column. The matching supcode value is bound
        ' separately into the hidden field that control48 builds.
        target.Value = Convert.ToString(container.DataItem("Supplier"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control48 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control48() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds the hidden field that sits beside txtSupplierbind in the tdsup cell.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.ID = "txtSupplierbindhidden"
        ctrl.Attributes("type") = "hidden"
        ' Without this handler the hidden field would post back empty, because the builder assigns
        ' it no value.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control48

        Return ctrl
    End Function

    Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' supcode is written only into this hidden field, so it travels with the form on postback
        ' without being shown to the user. A DBNull value gives an empty string.
        target.Value = Convert.ToString(container.DataItem("supcode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control46 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control46() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the tdsup cell. Its children, in order, are whitespace, the visible Supplier
        ' input, whitespace, the hidden supcode field, and whitespace. Both values therefore sit
        ' in the same row's cell, next to each other.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ctrl.TemplateControl = Me

        Dim parser As System.Web.UI.IParserAccessor

        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
        ctrl1 = Me.__BuildControl__control47()
        parser.AddParsedSubObject(ctrl1)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl2 = Me.__BuildControl__control48()
        ' The hidden field is added after the text input, so it renders after it in the cell.
        ' Being hidden, it takes no space in the layout.
        parser.AddParsedSubObject(ctrl2)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        ctrl.ID = "tdsup"
        ctrl.Attributes("style") = "text-align: left;"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control46

        Return ctrl
    End Function

    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlTableCell

        target = CType(sender, System.Web.UI.HtmlControls.HtmlTableCell)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The tooltip shows the Supplier column for the whole cell, so the full text can be read
        ' when the 90%-wide input cuts it off.
        target.Attributes("title") = Convert.ToString(container.DataItem("Supplier"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control50 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control50() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only input for the MFC_DESC column. It is 92% wide and uses the same
        ' class as the other read-only inputs.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ctrl.ID = "txtManufbind"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("class") = "input_allocate4"
        ctrl.Attributes("style") = "width: 92%;"
        ctrl.Attributes("autofill") = "off"
        ' The value is read-only in the browser but still posted back with the form.
        ctrl.Attributes("readonly") = "readonly"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control50

        Return ctrl
    End Function

    Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Late-bound read of MFC_DESC from the row object. A DBNull value shows as an empty input.
        target.Value = Convert.ToString(container.DataItem("MFC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control49 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control49() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the tdmanuf cell. Its only non-whitespace child is the control50 input.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ctrl.TemplateControl = Me

        Dim parser As System.Web.UI.IParserAccessor

        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
        ctrl1 = Me.__BuildControl__control50()
        parser.AddParsedSubObject(ctrl1)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        ctrl.ID = "tdmanuf"
        ctrl.Attributes("style") = "text-align: left;"
        ' The cell handler sets the cell tooltip; the child input sets its own value.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control49

        Return ctrl
    End Function

    Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlTableCell

        target = CType(sender, System.Web.UI.HtmlControls.HtmlTableCell)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The tooltip repeats MFC_DESC so the full text can be read on hover.
        target.Attributes("title") = Convert.ToString(container.DataItem("MFC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control52 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control52() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only txtdocnamebind input. Its value comes from the DOC_NAME column.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ctrl.ID = "txtdocnamebind"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("class") = "input_allocate4"
        ctrl.Attributes("style") = "width: 92%;"
        ctrl.Attributes("autofill") = "off"
        ctrl.Attributes("readonly") = "readonly"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control52

        Return ctrl
    End Function

    ''' <summary>
    ''' Copies DOC_NAME into the visible input for the row being bound.
    ''' </summary>
    Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DBNull converts to an empty string rather than throwing.
        target.Value = Convert.ToString(container.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control53 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control53() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds the hiddocode hidden field that pairs with txtdocnamebind in the tddoc cell.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.ID = "hiddocode"
        ctrl.Attributes("type") = "hidden"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control53

        Return ctrl
    End Function

    Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The hidden value is read from the DO_CODE column, while the visible text and the tooltip
        ' use DOC_NAME. Each lookup name must match a column of the bound row.
        target.Value = Convert.ToString(container.DataItem("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control51 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control51() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the tddoc cell. Its children, in order, are whitespace, the DOC_NAME input,
        ' whitespace, the DO_CODE hidden field, and whitespace.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ctrl.TemplateControl = Me

        Dim parser As System.Web.UI.IParserAccessor

        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
        ctrl1 = Me.__BuildControl__control52()
        parser.AddParsedSubObject(ctrl1)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl2 = Me.__BuildControl__control53()
        parser.AddParsedSubObject(ctrl2)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        ' The cell's ID is set after its children are added. The cell is not a naming container,
        ' so the children's IDs stay scoped to the repeater row.
        ctrl.ID = "tddoc"
        ctrl.Attributes("style") = "text-align: left;"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control51

        Return ctrl
    End Function

    Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlTableCell

        target = CType(sender, System.Web.UI.HtmlControls.HtmlTableCell)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The tooltip repeats DOC_NAME for the whole cell.
        target.Attributes("title") = Convert.ToString(container.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control55 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control55() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only, right-aligned store stock input that goes in the tdstorestk cell.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ctrl.ID = "txtstrstockbind"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("class") = "input_allocate4"
        ' The style string contains a line break and indentation carried over from the markup. CSS
        ' ignores that whitespace between declarations, so it renders as width 82% with
        ' right-aligned text.
        ctrl.Attributes("style") = "width: 82%;" & vbCrLf & "                                                    text-align: right;"
        ctrl.Attributes("autofill") = "off"
        ctrl.Attributes("readonly") = "readonly"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control55

        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the input from store_stk and replaces a database null with zero.
    ''' </summary>
    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull store_stk becomes 0 and renders as "0". Other values are formatted with
        ' CurrentCulture, so 12.5 shows as "12.5" under en-US but as "12,5" under a culture whose
        ' decimal separator is a comma.
        target.Value = Convert.ToString(If(Not IsDBNull(container.DataItem("store_stk")), container.DataItem("store_stk"), 0), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control54 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control54() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the tdstorestk cell. It attaches no DataBinding handler, so it gets no title
        ' attribute. Its child input is still bound, because DataBind on the repeater item
        ' continues down to the cell's children.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ctrl.TemplateControl = Me

        Dim parser As System.Web.UI.IParserAccessor

        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
        ctrl1 = Me.__BuildControl__control55()
        parser.AddParsedSubObject(ctrl1)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        ctrl.ID = "tdstorestk"
        ' Right alignment on the cell matches the right-aligned text inside the input.
        ctrl.Attributes("style") = "text-align: right;"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control57 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control57() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only location stock input. Its layout matches the store stock input.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ctrl.ID = "txtlocstockbind"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("class") = "input_allocate4"
        ctrl.Attributes("style") = "width: 82%;" & vbCrLf & "                                                    text-align: right;"
        ctrl.Attributes("autofill") = "off"
        ctrl.Attributes("readonly") = "readonly"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control57

        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the input from Loc_stock with the same null-to-zero rule as store_stk.
    ''' </summary>
    Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Example: a DBNull Loc_stock gives "0", and a value of 40 gives "40". The numeric
        ' formatting follows the current culture.
        target.Value = Convert.ToString(If(Not IsDBNull(container.DataItem("Loc_stock")), container.DataItem("Loc_stock"), 0), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control56 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control56() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the tdlocstock cell. Like tdstorestk, it has no handler of its own and no
        ' tooltip.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ctrl.TemplateControl = Me

        Dim parser As System.Web.UI.IParserAccessor

        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
        ctrl1 = Me.__BuildControl__control57()
        parser.AddParsedSubObject(ctrl1)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        ctrl.ID = "tdlocstock"
        ctrl.Attributes("style") = "text-align: right;"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control59 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control59() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the editable quantity input, TxtQtybind. It has no readonly attribute, so the
        ' user enters the quantity here.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ctrl.ID = "TxtQtybind"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("autofill") = "false"
        ctrl.Attributes("style") = "width: 87%;" & vbCrLf & "                                                    text-align: right"
        ' The inline handler returns whatever the client-side numOnly function returns. When that
        ' return is false, the browser cancels the keypress and the character is not entered.
        ctrl.Attributes("onkeypress") = "return numOnly(event);"
        ' MaxLength is rendered as the maxlength attribute, so the browser stops typing after 10
        ' characters.
        ctrl.MaxLength = 10
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control59

        Return ctrl
    End Function

    ''' <summary>
    ''' Shows the row's Quantity and replaces values at or below zero with 0.
    ''' </summary>
    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Val reads the leading number from the value's text form, and IIf evaluates both branches
        ' before choosing one. Quantity 5 gives Val 5, so "5" is kept. A Quantity of -3 or 0 shows
        ' "0". "abc" gives Val 0, so "0" is shown. "12abc" gives Val 12, so the raw "12abc" is
        ' kept.
        target.Value = Convert.ToString(IIf(Val(container.DataItem("Quantity")) <= 0, 0, container.DataItem("Quantity")), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control58 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control58() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the tdqty cell around the quantity input. It has no DataBinding handler and no
        ' tooltip.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ctrl.TemplateControl = Me

        Dim parser As System.Web.UI.IParserAccessor

        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
        ctrl1 = Me.__BuildControl__control59()
        parser.AddParsedSubObject(ctrl1)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        ctrl.ID = "tdqty"
        ctrl.Attributes("style") = "text-align: right;"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control61 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control61() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the free quantity input. It also filters keys through numOnly, but it sets no
        ' MaxLength, so typed length is not limited the way TxtQtybind's is.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ctrl.ID = "TxtFQtybind"
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("style") = "width: 87%; text-align: right"
        ctrl.Attributes("autofill") = "off"
        ctrl.Attributes("onkeypress") = "return numOnly(event);"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control61

        Return ctrl
    End Function

    ''' <summary>
    ''' Shows Free_qty and replaces values at or below zero with 0, using the same rule as the
    ''' quantity input.
    ''' </summary>
    Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Val always treats a period as the decimal separator, whatever the culture. A Free_qty of
        ' 2.5 gives Val 2.5, which is above zero, so the original value is kept and then formatted
        ' with CurrentCulture. A Free_qty of -1 shows "0".
        target.Value = Convert.ToString(IIf(Val(container.DataItem("Free_qty")) <= 0, 0, container.DataItem("Free_qty")), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control60 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control60() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the tdFree cell around the free quantity input. Like the other numeric cells, it
        ' has no DataBinding handler, so it gets no tooltip.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ctrl.TemplateControl = Me

        Dim parser As System.Web.UI.IParserAccessor

        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
        ctrl1 = Me.__BuildControl__control61()
        parser.AddParsedSubObject(ctrl1)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        ' Right alignment on the cell matches the right-aligned free quantity text.
        ctrl.ID = "tdFree"
        ctrl.Attributes("style") = "text-align: right;"

        Return ctrl
    End Function
End Class
End Namespace
