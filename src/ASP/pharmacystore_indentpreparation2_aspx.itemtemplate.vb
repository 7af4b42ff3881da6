Namespace ASP
Partial Public Class pharmacystore_indentpreparation2_aspx
    Inherits Global.PharmacyStore_Indent_Preparation2

    ''' <summary>
    ''' Builds the text input for the rate column. The markup's attributes are copied onto the
    ''' control as written, and the value is filled in later by its DataBinding handler rather than
    ''' here. The cell builder calls it once per repeater item, so each row gets its own instance.
    ''' The repeated ID txtRatebind stays distinct in the browser because each RepeaterItem is a
    ''' naming container that prefixes it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control63() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText
        __result.Attributes.Add("type", "text")
        __result.ID = "txtRatebind"
        __result.Attributes.Add("class", "input_allocate4")
        ' The readonly attribute stops the rate being typed over in the browser. A read-only input
        ' is still submitted with the form, unlike a disabled one, so its value still posts back
        ' to the server.
        __result.Attributes.Add("readonly", "readonly")
        __result.Attributes.Add("style", "width: 87%; text-align: right")
        __result.Attributes.Add("autofill", "off")
        ' The inline handler returns whatever numOnly returns. In the browser, a false return from
        ' keypress cancels that keystroke.
        __result.Attributes.Add("onkeypress", "return numOnly(event);")
        ' The value is set when DataBind reaches this control, which is when the row's data item
        ' is available. Nothing is filled in at build time.
        AddHandler __result.DataBinding, AddressOf Me.__DataBinding__control63
        Return __result
    End Function

    ''' <summary>
    ''' Fills the rate input from the row's Itn_Prate column, which is looked up by name on the
    ''' bound data item.
    ''' </summary>
    Public Sub __DataBinding__control63(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputText)
        ' The input must sit inside a RepeaterItem, or this cast fails. Container.DataItem is the
        ' data row currently being bound to that item.
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull rate is replaced by 0 before conversion. Any other value becomes text in the
        ' current culture, so a rate of 12.5 shows as "12.5" or "12,5" depending on the server's
        ' culture, and any later parse must use the same culture.
        target.Value = Global.System.Convert.ToString(If(Not IsDBNull(Container.DataItem("Itn_Prate")), Container.DataItem("Itn_Prate"), 0), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the right-aligned table cell, tdRate, that wraps the rate input.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control62() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlTableCell = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        ' Setting TemplateControl ties the cell to this page, which is used when resolving things
        ' such as relative URLs.
        __result.TemplateControl = Me
        __result.Attributes.Add("style", "text-align: right;")
        __result.ID = "tdRate"
        ' AddParsedSubObject appends each object to the cell's Controls, so call order is render
        ' order. The sequence is a whitespace literal, the input, then a literal that keeps the
        ' markup's line breaks and indentation.
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__result, Global.System.Web.UI.IParserAccessor)
        Dim __output As Global.System.Web.UI.HtmlControls.HtmlInputText
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        __output = Me.__BuildControl__control63
        parser.AddParsedSubObject(__output)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Return __result
    End Function

    ''' <summary>
    ''' Builds the discount-percent input. Unlike the rate, MRP and sales inputs, it has no readonly
    ''' attribute and no input_allocate4 class, so it is the one value in these columns the user can
    ''' edit in place.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control65() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText
        __result.Attributes.Add("type", "text")
        __result.ID = "txtDiscPerBind"
        __result.Attributes.Add("style", "width: 80%; text-align: right")
        __result.Attributes.Add("autofill", "off")
        __result.Attributes.Add("onkeypress", "return numOnly(event);")
        AddHandler __result.DataBinding, AddressOf Me.__DataBinding__control65
        Return __result
    End Function

    ''' <summary>
    ''' Fills the discount input from DISPER. Because the field is editable, the text bound here is
    ''' only the starting value the user may change before posting back.
    ''' </summary>
    Public Sub __DataBinding__control65(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Follows the same DBNull rule as the rate. A missing DISPER shows as 0; otherwise the
        ' stored value is formatted with the current culture.
        target.Value = Global.System.Convert.ToString(If(Not IsDBNull(Container.DataItem("DISPER")), Container.DataItem("DISPER"), 0), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the right-aligned cell tdDiscPerc around the discount input, in the same literal,
    ''' input, literal order as the other cells.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control64() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlTableCell = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        __result.TemplateControl = Me
        __result.Attributes.Add("style", "text-align: right;")
        __result.ID = "tdDiscPerc"
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__result, Global.System.Web.UI.IParserAccessor)
        Dim __output As Global.System.Web.UI.HtmlControls.HtmlInputText
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        __output = Me.__BuildControl__control65
        parser.AddParsedSubObject(__output)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Return __result
    End Function

    ''' <summary>
    ''' Builds the read-only MRP input. Its class, width and key filter match the rate input, so the
    ''' two columns line up.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control67() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText
        __result.Attributes.Add("type", "text")
        __result.ID = "txtMrpBind"
        __result.Attributes.Add("class", "input_allocate4")
        __result.Attributes.Add("readonly", "readonly")
        __result.Attributes.Add("style", "width: 87%; text-align: right")
        __result.Attributes.Add("autofill", "off")
        __result.Attributes.Add("onkeypress", "return numOnly(event);")
        AddHandler __result.DataBinding, AddressOf Me.__DataBinding__control67
        Return __result
    End Function

    ''' <summary>
    ''' Fills the MRP input from ITN_ORIGINALMRP, showing 0 for anything Val reads as zero or
    ''' negative.
    ''' </summary>
    Public Sub __DataBinding__control67(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Val reads the leading number from the column's text. For "45.00" it gives 45, so the
        ' stored value itself is shown; "-5" or "abc" gives 0 or less, so 0 is shown. IIf
        ' evaluates both branches before choosing, and the text shown is the column's own value,
        ' not Val's result.
        target.Value = Global.System.Convert.ToString(IIf(Val(Container.DataItem("ITN_ORIGINALMRP")) <= 0, 0, Container.DataItem("ITN_ORIGINALMRP")), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the right-aligned cell tdValue that wraps the MRP input.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control66() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlTableCell = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        __result.TemplateControl = Me
        __result.Attributes.Add("style", "text-align: right;")
        __result.ID = "tdValue"
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__result, Global.System.Web.UI.IParserAccessor)
        Dim __output As Global.System.Web.UI.HtmlControls.HtmlInputText
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        __output = Me.__BuildControl__control67
        parser.AddParsedSubObject(__output)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Return __result
    End Function

    ''' <summary>
    ''' Builds the read-only sales input, which is set to 77% width instead of the 87% used by the
    ''' rate and MRP inputs.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control69() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText
        __result.Attributes.Add("type", "text")
        __result.ID = "txtSalesbind"
        __result.Attributes.Add("class", "input_allocate4")
        __result.Attributes.Add("readonly", "readonly")
        __result.Attributes.Add("style", "width: 77%; text-align: right")
        __result.Attributes.Add("autofill", "off")
        __result.Attributes.Add("onkeypress", "return numOnly(event);")
        AddHandler __result.DataBinding, AddressOf Me.__DataBinding__control69
        Return __result
    End Function

    Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Applies the MRP rule to saleqty. A quantity of 3 is shown as stored, while 0, a negative
        ' number or non-numeric text shows 0.
        target.Value = Global.System.Convert.ToString(IIf(Val(Container.DataItem("saleqty")) <= 0, 0, Container.DataItem("saleqty")), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control68() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlTableCell = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        __result.TemplateControl = Me
        __result.Attributes.Add("style", "text-align: right;")
        __result.ID = "tdSales"
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__result, Global.System.Web.UI.IParserAccessor)
        Dim __output As Global.System.Web.UI.HtmlControls.HtmlInputText
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        __output = Me.__BuildControl__control69
        parser.AddParsedSubObject(__output)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Return __result
    End Function

    ''' <summary>
    ''' Builds the input for the row's date. It has no keypress filter, unlike the numeric inputs,
    ''' and its width is fixed in em units rather than as a percentage.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control71() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText
        __result.Attributes.Add("type", "text")
        __result.ID = "txtDatebind"
        __result.Attributes.Add("readonly", "")
        __result.Attributes.Add("class", "input_allocate4")
        __result.Attributes.Add("style", "width: 6em;")
        __result.Attributes.Add("autofill", "off")
        AddHandler __result.DataBinding, AddressOf Me.__DataBinding__control71
        Return __result
    End Function

    Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' The bound Date value is passed through DateCheck, and the result is converted to text
        ' with the current culture. The displayed format therefore depends on what DateCheck
        ' returns.
        target.Value = Global.System.Convert.ToString(Me.DateCheck(Container.DataItem("Date")), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the date cell with display:none. The cell is still rendered, only hidden, and its
    ''' input still posts back because styling does not exclude a field from form submission.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control70() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlTableCell = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        __result.TemplateControl = Me
        __result.Attributes.Add("style", "display: none;")
        __result.ID = "tdDate"
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__result, Global.System.Web.UI.IParserAccessor)
        Dim __output As Global.System.Web.UI.HtmlControls.HtmlInputText
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        __output = Me.__BuildControl__control71
        parser.AddParsedSubObject(__output)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Return __result
    End Function

    ''' <summary>
    ''' Builds the read-only unit input.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control73() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText
        __result.Attributes.Add("type", "text")
        __result.ID = "txtUnitbind"
        __result.Attributes.Add("class", "input_allocate4")
        __result.Attributes.Add("style", "width: 90%;")
        __result.Attributes.Add("autofill", "off")
        __result.Attributes.Add("readonly", "readonly")
        AddHandler __result.DataBinding, AddressOf Me.__DataBinding__control73
        Return __result
    End Function

    Public Sub __DataBinding__control73(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Unit is converted directly, with no zero default. A DBNull unit becomes an empty string,
        ' because DBNull converts to empty text.
        target.Value = Global.System.Convert.ToString(Container.DataItem("Unit"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden unit cell. Like the date cell, it renders with display:none, so the row's
    ''' unit travels with the form without being shown.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control72() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlTableCell = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        __result.TemplateControl = Me
        __result.Attributes.Add("style", "display: none;")
        __result.ID = "tdunit"
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__result, Global.System.Web.UI.IParserAccessor)
        Dim __output As Global.System.Web.UI.HtmlControls.HtmlInputText
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        __output = Me.__BuildControl__control73
        parser.AddParsedSubObject(__output)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Return __result
    End Function

    ''' <summary>
    ''' Builds the edit button for a row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control74() As Global.System.Web.UI.WebControls.ImageButton
        Dim __result As Global.System.Web.UI.WebControls.ImageButton = New Global.System.Web.UI.WebControls.ImageButton
        __result.TemplateControl = Me
        ' The page's stylesheet skin is applied first, so the properties set after it override any
        ' skin values for this button.
        __result.ApplyStyleSheetSkin(Me)
        __result.ID = "ImageButton1"
        __result.ImageUrl = "../Img/Edit.png"
        ' This client script runs from the button's onclick before the image button submits the
        ' form.
        __result.OnClientClick = "GetTopPos();"
        __result.Attributes.Add("Style", "padding: 1px")
        ' On click, the button raises its Command event with this name and its CommandArgument.
        ' The event bubbles to the Repeater's ItemCommand, where handlers can tell edit from
        ' delete by CommandName.
        __result.CommandName = "EditRow"
        __result.CssClass = "NewButton edtbtn"
        __result.ToolTip = "Edit Item"
        AddHandler __result.DataBinding, AddressOf Me.__DataBinding__control74
        Return __result
    End Function

    ''' <summary>
    ''' Sets the edit button's argument to the row's one-based position.
    ''' </summary>
    Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.WebControls.ImageButton
        target = CType(sender, Global.System.Web.UI.WebControls.ImageButton)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex is zero-based, so the first row gets "1" and the fourth "4". Code that uses
        ' this argument to index the repeater's Items must subtract 1; the delete button and the
        ' row anchor carry the same number.
        target.CommandArgument = Global.System.Convert.ToString(Container.ItemIndex + 1, Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field that carries the row's Saved value to the browser and back on
    ''' postback.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control75() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __result.TemplateControl = Me
        __result.Attributes.Add("type", "hidden")
        __result.ID = "HidSaved"
        AddHandler __result.DataBinding, AddressOf Me.__DataBinding__control75
        Return __result
    End Function

    Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull Saved value becomes an empty string. Anything reading this field must therefore
        ' accept empty text as well as stored values.
        target.Value = Global.System.Convert.ToString(Container.DataItem("Saved"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field for the row's Removed value, created and bound the same way as
    ''' HidSaved.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control76() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __result.TemplateControl = Me
        __result.Attributes.Add("type", "hidden")
        __result.ID = "hidRemoved"
        AddHandler __result.DataBinding, AddressOf Me.__DataBinding__control76
        Return __result
    End Function

    Public Sub __DataBinding__control76(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' As with Saved, a DBNull Removed value yields an empty string rather than 0.
        target.Value = Global.System.Convert.ToString(Container.DataItem("Removed"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the delete button. It shares the edit button's client script and one-based argument,
    ''' but uses CommandName DeleteRow and its own image and CSS class.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control77() As Global.System.Web.UI.WebControls.ImageButton
        Dim __result As Global.System.Web.UI.WebControls.ImageButton = New Global.System.Web.UI.WebControls.ImageButton
        __result.TemplateControl = Me
        __result.ApplyStyleSheetSkin(Me)
        __result.ID = "imgDelete"
        __result.OnClientClick = "GetTopPos();"
        __result.Attributes.Add("title", "Clear")
        __result.Attributes.Add("Style", "padding: 1px; cursor: pointer;")
        __result.CssClass = "NewButton"
        __result.ImageUrl = "../Img/Clear.png"
        __result.ToolTip = "Delete Row"
        __result.CommandName = "DeleteRow"
        AddHandler __result.DataBinding, AddressOf Me.__DataBinding__control77
        Return __result
    End Function

    ''' <summary>
    ''' Gives the delete button the same one-based argument as the edit button, so both buttons in a
    ''' row carry the same number.
    ''' </summary>
    Public Sub __DataBinding__control77(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.WebControls.ImageButton
        target = CType(sender, Global.System.Web.UI.WebControls.ImageButton)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.CommandArgument = Global.System.Convert.ToString(Container.ItemIndex + 1, Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the closing markup of each row: two fixed strings with one data-bound slot between
    ''' them.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control78() As Global.System.Web.UI.DataBoundLiteralControl
        ' The arguments ask for two static strings and one bound string. Rendering alternates them
        ' as static 0, bound 0, static 1.
        Dim __result As Global.System.Web.UI.DataBoundLiteralControl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)
        __result.TemplateControl = Me
        ' Opens an anchor whose name attribute is completed by the bound slot.
        __result.SetStaticString(0, vbCrLf & "                                                <a name='")
        ' Closes the anchor, then the action cell holding the hidden fields and delete button,
        ' then the table row itself.
        __result.SetStaticString(1, "'></a>" & vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    ")
        AddHandler __result.DataBinding, AddressOf Me.__DataBinding__control78
        Return __result
    End Function

    ''' <summary>
    ''' Fills the anchor name with the row's one-based number. For the third row the output is &lt;a
    ''' name='3'&gt;&lt;/a&gt;, giving each row a named target that a link ending in #3 can scroll
    ''' to.
    ''' </summary>
    Public Sub __DataBinding__control78(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.DataBoundLiteralControl
        target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, Global.System.Convert.ToString(Container.ItemIndex + 1, Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Assembles one repeater item. The caller passes the item container, and each child is
    ''' appended through IParserAccessor in render order, with literals supplying raw td and closing
    ''' tags between built controls. The sequence is the objects from control35 through control37,
    ''' then the table cells built by control38 to control72 as columns, then two centered action
    ''' cells opened by literals, and finally the bound literal that ends the row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control34(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control35)
        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl1 = Me.__BuildControl__control36
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl2 = Me.__BuildControl__control37
        __parser.AddParsedSubObject(__ctrl2)
        ' The </td> in this literal ends the cell that contains the hidden field and text input
        ' appended just before it.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            "))
        Dim __ctrl3 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl3 = Me.__BuildControl__control38
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl4 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl4 = Me.__BuildControl__control44
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl5 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl5 = Me.__BuildControl__control46
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl6 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl6 = Me.__BuildControl__control49
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl7 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl7 = Me.__BuildControl__control51
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl8 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl8 = Me.__BuildControl__control54
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl9 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl9 = Me.__BuildControl__control56
        __parser.AddParsedSubObject(__ctrl9)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            " & vbCrLf & "                                            "))
        Dim __ctrl10 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl10 = Me.__BuildControl__control58
        __parser.AddParsedSubObject(__ctrl10)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl11 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl11 = Me.__BuildControl__control60
        __parser.AddParsedSubObject(__ctrl11)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        ' From here the rate, discount, MRP, sales, date and unit cells are appended in that
        ' order. Moving one of these steps moves that column in the rendered row.
        Dim __ctrl12 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl12 = Me.__BuildControl__control62
        __parser.AddParsedSubObject(__ctrl12)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl13 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl13 = Me.__BuildControl__control64
        __parser.AddParsedSubObject(__ctrl13)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            " & vbCrLf & "                                            "))
        Dim __ctrl14 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl14 = Me.__BuildControl__control66
        __parser.AddParsedSubObject(__ctrl14)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl15 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl15 = Me.__BuildControl__control68
        __parser.AddParsedSubObject(__ctrl15)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl16 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl16 = Me.__BuildControl__control70
        __parser.AddParsedSubObject(__ctrl16)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl17 As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl17 = Me.__BuildControl__control72
        __parser.AddParsedSubObject(__ctrl17)
        ' This literal opens the first centered action cell, with class lasttds, into which the
        ' edit button is placed.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            <td class='lasttds' style=""text-align: center;"">" & vbCrLf & "                                                "))
        Dim __ctrl18 As Global.System.Web.UI.WebControls.ImageButton
        __ctrl18 = Me.__BuildControl__control74
        __parser.AddParsedSubObject(__ctrl18)
        ' Closes the edit cell and opens the second action cell. That cell receives both hidden
        ' fields and the delete button, and is closed only by the bound literal's final string.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='lasttds' style=""text-align: center;"">" & vbCrLf & "                                                "))
        Dim __ctrl19 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl19 = Me.__BuildControl__control75
        __parser.AddParsedSubObject(__ctrl19)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl20 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl20 = Me.__BuildControl__control76
        __parser.AddParsedSubObject(__ctrl20)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl21 As Global.System.Web.UI.WebControls.ImageButton
        __ctrl21 = Me.__BuildControl__control77
        __parser.AddParsedSubObject(__ctrl21)
        ' This control must stay the last child, because its text holds the closing tags for the
        ' last cell and for the row. Anything appended after it would land outside the row.
        Dim __ctrl22 As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl22 = Me.__BuildControl__control78
        __parser.AddParsedSubObject(__ctrl22)
    End Sub

    ''' <summary>
    ''' Builds the hidden field footerslno. It has no DataBinding handler, so its value is never
    ''' taken from row data and holds only what is posted back or assigned elsewhere.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control80() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __result As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __result.TemplateControl = Me
        __result.Attributes.Add("type", "hidden")
        __result.ID = "footerslno"
        Return __result
    End Function

End Class
End Namespace
