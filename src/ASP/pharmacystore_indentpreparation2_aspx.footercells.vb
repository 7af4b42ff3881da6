Namespace ASP
Partial Public Class pharmacystore_indentpreparation2_aspx
    Inherits Global.PharmacyStore_Indent_Preparation2

  ''' <summary>
  ''' Builds TxtItem, the only editable text box in the tdditem cell, followed there by three hidden
  ''' inputs. It carries the Mandatory class also used on TxtQty, TxtFQty, the footer txtDate and
  ''' CmbType.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control82() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    __ctrl.ID = "TxtItem"
    ' The standard autocomplete="off" attribute tells the browser not to offer its own remembered
    ' entries. The autofill attribute set below is not a standard HTML attribute and is written
    ' out as given.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
    ' The box starts empty when built. On a postback the posted text replaces this value when the
    ' control loads its post data.
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    ' Selecting the text on focus makes typing replace the whole value. For example, a box holding
    ' 25 becomes 3 after pressing 3, not 253.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select()")

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control83() As System.Web.UI.HtmlControls.HtmlInputHidden
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
    ' Hidden inputs are submitted with the form, unlike the disabled boxes in this row, so a value
    ' placed here by script reaches the server on postback.
    __ctrl.ID = "TxtItemhidden"

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control84() As System.Web.UI.HtmlControls.HtmlInputHidden
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
    ' Another hidden input in the item cell, posted with the form like TxtItemhidden.
    __ctrl.ID = "hidItnSlno"

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control85() As System.Web.UI.HtmlControls.HtmlInputHidden
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
    ' The third hidden input of the item cell. Its ID has to stay distinct from hidItnSlno and
    ' TxtItemhidden within the footer row.
    __ctrl.ID = "hiditnstrip"

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control81() As System.Web.UI.HtmlControls.HtmlTableCell
    ' Builds the tdditem cell: TxtItem first, then TxtItemhidden, hidItnSlno and hiditnstrip, with
    ' whitespace between them. The locals only hold each child between building it and adding it,
    ' and the add order is the render order.
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "")
    __ctrl.ID = "tdditem"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl2, __ctrl3, __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control82()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl2 = Me.__BuildControl__control83()
    __parser.AddParsedSubObject(__ctrl2)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl3 = Me.__BuildControl__control84()
    __parser.AddParsedSubObject(__ctrl3)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl4 = Me.__BuildControl__control85()
    __parser.AddParsedSubObject(__ctrl4)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control87() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    __ctrl.ID = "txtComb"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;" & vbCrLf & "                                                    text-align: right;")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    ' Disabled renders the disabled attribute. Browsers neither let the user edit a disabled field
    ' nor submit it, so any value script writes into txtComb is for display only and is not part
    ' of the posted form.
    __ctrl.Disabled = True

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control86() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "")
    ' The tddcomb cell wraps only the disabled txtComb box.
    __ctrl.ID = "tddcomb"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control87()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control89() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    ' Unlike the disabled comb and manufacturer boxes beside it, txtSupplier is editable and
    ' selects its text on focus. It pairs with the hidden txtSupplierhidden in the same cell, like
    ' TxtItem and TxtItemhidden.
    __ctrl.ID = "txtSupplier"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select()")

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control90() As System.Web.UI.HtmlControls.HtmlInputHidden
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
    ' The supplier hidden input stays enabled, so its value is posted even when the visible
    ' supplier text is empty.
    __ctrl.ID = "txtSupplierhidden"

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control88() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "")
    ' The tddsup cell adds txtSupplier before txtSupplierhidden, the same visible-then-hidden
    ' order as the item cell.
    __ctrl.ID = "tddsup"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control89()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl2 = Me.__BuildControl__control90()
    __parser.AddParsedSubObject(__ctrl2)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control92() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    ' The manufacturer box is disabled and right-aligned, and no class attribute is set on it at
    ' all.
    __ctrl.ID = "txtManuf"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;" & vbCrLf & "                                                    text-align: right;")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    __ctrl.Disabled = True

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control91() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "")
    ' The tddmanuf cell holds just txtManuf.
    __ctrl.ID = "tddmanuf"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control92()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control94() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    __ctrl.ID = "txtdocname"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 89%;" & vbCrLf & "                                                    text-align: right;")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    ' The disabled doctor-name box is not submitted, while its companion hiddocode in the same
    ' cell is an enabled hidden input and is posted.
    __ctrl.Disabled = True

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control95() As System.Web.UI.HtmlControls.HtmlInputHidden
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
    ' The hiddocode input is built like the other hidden inputs. Only its ID ties it to the doctor
    ' column.
    __ctrl.ID = "hiddocode"

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control93() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "")
    ' The tdddoc cell places txtdocname before hiddocode.
    __ctrl.ID = "tdddoc"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control94()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl2 = Me.__BuildControl__control95()
    __parser.AddParsedSubObject(__ctrl2)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control97() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    __ctrl.ID = "Txtstrstock"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 82%;" & vbCrLf & "                                                    text-align: right;")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    ' The store-stock box is disabled, so it is display only and left out of the posted form. Its
    ' 82% width leaves room inside the right-aligned cell.
    __ctrl.Disabled = True

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control96() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    ' Right alignment on the cell pushes the inline input box to the cell's right edge, while the
    ' box's own style right-aligns the number inside it.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
    __ctrl.ID = "tddstorestk"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control97()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control99() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    __ctrl.ID = "Txtlocstock"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 82%;" & vbCrLf & "                                                    text-align: right;")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    ' The local-stock box uses the same settings as Txtstrstock: disabled, 82% wide,
    ' right-aligned.
    __ctrl.Disabled = True

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control98() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    ' The tddlocstock cell is right-aligned like tddstorestk, so the two stock columns line up.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
    __ctrl.ID = "tddlocstock"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control99()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control101() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    __ctrl.ID = "TxtQty"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 87%;" & vbCrLf & "                                                    text-align: right")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    ' The keypress handler's return value decides whether the browser keeps the key, and false
    ' cancels it. The allowed decimal places are read from the element with id hdnQtyDecimal on
    ' every key press, so changing that value changes the rule at once without rebuilding this
    ' box.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return validateFloatKeyPress(this,event,document.getElementById('hdnQtyDecimal').value)")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select()")
    ' MaxLength renders maxlength="10". The browser stops input after ten characters, so
    ' "1234567.89" fills it exactly and one more digit is refused. This limits typing only, not
    ' what the server may receive.
    __ctrl.MaxLength = 10

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control100() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
    ' The tddqty cell holds only TxtQty and right-aligns it.
    __ctrl.ID = "tddqty"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control101()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control103() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    ' Carries the Mandatory class like TxtQty, but this builder attaches no keypress filter, no
    ' select-on-focus and no length limit, so the browser accepts any characters here.
    __ctrl.ID = "TxtFQty"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 87%;" & vbCrLf & "                                                    text-align: right")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control102() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
    ' The tddFree cell wraps TxtFQty and right-aligns it.
    __ctrl.ID = "tddFree"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control103()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control105() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    __ctrl.ID = "TxtRate"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    ' Uses the same keypress function as TxtQty but reads hidrateDecimal, so the quantity and rate
    ' boxes get their decimal settings from two separate hidden values.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return validateFloatKeyPress(this,event,document.getElementById('hidrateDecimal').value)")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select()")

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control104() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
    ' The tddRate cell holds only TxtRate.
    __ctrl.ID = "tddRate"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control105()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control107() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    __ctrl.ID = "txtDiscPer"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    ' The numOnly function receives only the event, not the box or a decimal count, unlike the
    ' validateFloatKeyPress calls on TxtQty and TxtRate.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control106() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
    ' The tddDiscPer cell wraps txtDiscPer, which is the narrowest input in the row at 80%.
    __ctrl.ID = "tddDiscPer"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control107()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control109() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    __ctrl.ID = "txtMrp"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
    ' This box sits in the cell with id tddValue but has the ID txtMrp, so code that looks it up
    ' has to use txtMrp. Being disabled, its value is not posted.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 89%; text-align: right;")
    __ctrl.Value = ""
    __ctrl.Disabled = True

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control108() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")
    ' The tddValue cell is right-aligned and holds only the disabled txtMrp box.
    __ctrl.ID = "tddValue"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control109()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control111() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    __ctrl.ID = "txtSales"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 77%; text-align: right")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    ' The sales box is disabled like the stock boxes, so it is display only and not submitted.
    __ctrl.Disabled = True

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control110() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    ' Among the cells built as HtmlTableCell in the footer row, tddSales alone has an explicit
    ' width (5%).
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right; width: 5%;")
    __ctrl.ID = "tddSales"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control111()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control113() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    ' Readonly blocks typing, but unlike disabled it keeps the field in the posted form, so a date
    ' set through the calendar reaches the server.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
    ' The ID txtDate repeats the page-level date box's ID. This works because the footer
    ' RepeaterItem is its own naming container, which gives the two boxes different unique IDs.
    __ctrl.ID = "txtDate"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 6em;")
    ' The onclick names 'RptAddItems_txtDate', not 'txtDate'. That string must match the id this
    ' box actually renders with, or the calendar targets a different element.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('RptAddItems_txtDate','ddmmyyyy')")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select()")

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control112() As System.Web.UI.HtmlControls.HtmlTableCell
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.TemplateControl = Me
    ' With display: none on tddDate, the footer date box and its calendar link are rendered and
    ' posted but not shown unless script changes the style.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
    __ctrl.ID = "tddDate"

    Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    __ctrl1 = Me.__BuildControl__control113()
    __parser.AddParsedSubObject(__ctrl1)
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Return __ctrl

  End Function

  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control115() As System.Web.UI.HtmlControls.HtmlInputText
    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

    __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
    __ctrl.ID = "txtUnit"
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
    ' With Disabled set, txtUnit is neither editable nor submitted. The readonly attribute set
    ' next is still written to the element. The box sits in the hidden tddunit cell.
    __ctrl.Disabled = True
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 6em;")
    __ctrl.Value = ""
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofill", "off")
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select()")

    Return __ctrl

  End Function

End Class
End Namespace
