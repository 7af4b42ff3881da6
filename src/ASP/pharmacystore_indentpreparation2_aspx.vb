' Builds the server control tree for the Indent Preparation page and controls how its head is
' written out. The constructor loads the page's string resource and file dependency list once per
' application domain and keeps them in shared fields. Each builder then creates one control,
' stores it in the matching page field, sets its ID and attributes, and returns it to a parent
' builder, which adds it as a parsed child. Large runs of static markup are kept as offset and
' length ranges into that string resource rather than in code. These ranges are written either by
' the head's render delegate or through resource-based literal controls placed between the indent
' header fields. Two session values, StoreCounter and HoCode, are written directly into the head
' markup between resource segments.
Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <CompilerGlobalScope()>
    Partial Public Class pharmacystore_indentpreparation2_aspx
        Inherits Global.PharmacyStore_Indent_Preparation2

        ''' <summary>
        ''' Shared by all instances of the page class, so the resource read and dependency wrapping
        ''' below run only for the first instance constructed in the application domain; later
        ''' instances reuse the shared values.
        ''' </summary>
        Private Shared __initialized As Boolean

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Assigned on every construction because it is per-instance page state, unlike the
            ' shared fields filled inside the If block.
            Me.AppRelativeVirtualPath = "~/PharmacyStore/IndentPreparation2.aspx"
            If Not __initialized Then
                ' Every later WriteUTF8ResourceString and CreateResourceBasedLiteralControl call
                ' addresses this resource by byte offset and length, so those numbers are only
                ' meaningful against the resource read here.
                __stringResource = Me.ReadStringResource()
                ' Dim dependencies(1) gives indices 0 and 1, exactly two entries: the page markup
                ' and its code-behind file.
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/IndentPreparation2.aspx"
                dependencies(1) = "~/PharmacyStore/IndentPreparation2.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set only after both shared fields are filled, so if either call
                ' above throws, the flag stays False and the next instance repeats the
                ' initialisation.
                __initialized = True
            End If
            ' ScriptTimeout is in seconds and is assigned on every construction, not just the
            ' first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off the by-name hookup of handlers such as Page_Load, so a page
        ''' event handler only runs if it is attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The title text is added as a literal child rather than set as a property, so it renders
        ''' as the content of the title element.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim __ctrl As HtmlTitle
            __ctrl = New HtmlTitle()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Indent Preparation"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Each link builder from here to control9 sets Href as a property and sets rel, and
        ''' usually type, through IAttributeAccessor, because HtmlLink exposes only Href directly;
        ''' all paths are relative to the page folder.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../css/EMRStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../css/EMRPatientRecord.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../PharmacyStore/css/CommonStyles.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Unlike the other link builders, this one sets only rel and no type attribute.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/listbox.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the title and then six links in a fixed order, and that order defines child indices
        ''' 0 to 6. __Render__control2 renders children by position, so inserting, removing or
        ''' reordering a child here changes what each index there refers to.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim __ctrl As HtmlHead
            __ctrl = New HtmlHead("head")
            Dim __ctrl1 As HtmlTitle = Me.__BuildControl__control3()
            Dim __ctrl2, __ctrl3, __ctrl4, __ctrl5, __ctrl6, __ctrl7 As HtmlLink
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            __ctrl2 = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl2)
            __ctrl3 = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl3)
            __ctrl4 = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(__ctrl4)
            __ctrl5 = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(__ctrl5)
            __ctrl6 = Me.__BuildControl__control8()
            __parser.AddParsedSubObject(__ctrl6)
            __ctrl7 = Me.__BuildControl__control9()
            __parser.AddParsedSubObject(__ctrl7)
            ' Once a render delegate is set, the head renders through __Render__control2 instead
            ' of just rendering its children, which lets resource markup be placed between
            ' particular children.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Renders children 0 to 3 (the title and the first three links), then resource bytes 0 to
        ''' 348, links 4 and 5, bytes 349 to 680, and link 6. The segments are contiguous:
        ''' 0+349=349, 349+332=681, 681+9079=9760, 9760+25087=34847, 34847+23921=58768. That last
        ''' value is where IndentDataDiv's first literal begins.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 349, True)
            parameterContainer.Controls(4).RenderControl(__w)
            parameterContainer.Controls(5).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 349, 332, True)
            parameterContainer.Controls(6).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 681, 9079, True)
            ' The session value is written through its string form between two resource segments.
            ' A key missing from session yields Nothing, which HtmlTextWriter.Write(Object) writes
            ' as no text, so the segments ending at 9760 and starting at 9760 end up adjacent.
            __w.Write(Me.Session("StoreCounter"))
            Me.WriteUTF8ResourceString(__w, 9760, 25087, True)
            ' Follows the same rule as StoreCounter, placed between the segment ending at 34847
            ' and the one starting there.
            __w.Write(Me.Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 34847, 23921, True)
        End Sub

        ''' <summary>
        ''' The UpdateProgress built below depends on a ScriptManager being on the page, and a page
        ''' may hold only one.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager
            __ctrl = New ScriptManager()
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The onkeypress handler returns the result of numOnly, so the browser cancels the
        ''' keystroke whenever that function returns false. The Mandatory class is the same one used
        ''' on txtOutlet and IndentTypeDdl.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtOrder() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtOrder = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            __ctrl.ID = "txtOrder"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 18%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            Return __ctrl
        End Function

        ''' <summary>
        ''' txtDaysFrom and txtDaysTo are plain half-width text inputs with no key filter, unlike
        ''' txtOrder.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDaysFrom() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtDaysFrom = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtDaysFrom"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDaysTo() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtDaysTo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtDaysTo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Only Text is set. ListItem.Value falls back to Text when unset, so this placeholder
        ''' posts "--Select--" as its value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "--Select--"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control11()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' ApplyStyleSheetSkin(Me) runs before the other assignments, so the ID, class and 73
        ''' percent width set afterwards take precedence over any theme skin. The list starts with
        ''' only the placeholder item, and any further items have to be added at run time.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDdlMedType() As DropDownList
            Dim __ctrl As DropDownList
            __ctrl = New DropDownList()
            Me.DdlMedType = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "DdlMedType"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "chooseCombo")
            __ctrl.Width = New Unit(73.0R, UnitType.Percentage)
            Me.__BuildControl__control10(__ctrl.Items)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Checked only sets the initial state. On postback the posted state of the box replaces
        ''' it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlChkExcludeItems() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox
            __ctrl = New HtmlInputCheckBox()
            Me.ChkExcludeItems = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "ChkExcludeItems"
            __ctrl.Checked = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Supplies the progress template's content as one literal holding the "Processing.. Please
        ''' Wait..." message div. This method runs each time the template is instantiated into a
        ''' container.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divNormalMessage"" style=""margin-top: 5%; position: absolute; width: 87%;" & vbCrLf & "                    margin-left: 6%;"">" & vbCrLf & "                    Processing.. Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' No AssociatedUpdatePanelID is set, so the indicator responds to asynchronous postbacks
        ''' from any UpdatePanel on the page, using the ScriptManager built above.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim __ctrl As UpdateProgress
            __ctrl = New UpdateProgress()
            Me.divLoadMessage = __ctrl
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        ''' <summary>
        ''' This is the only hidden input here whose TemplateControl is set to the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnmodetype() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hdnmodetype = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnmodetype"
            Return __ctrl
        End Function

        ''' <summary>
        ''' With display:none the button cannot be clicked by a user, so it can only be activated
        ''' from script.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnloadStockInOutLetOrStore() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            Me.BtnloadStockInOutLetOrStore = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "BtnloadStockInOutLetOrStore"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' This and the following hidden inputs set only type and ID. Their values are posted with
        ''' the form, so whatever script or server code writes into them is available on the next
        ''' request.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidReorderLevel() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidReorderLevel = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidReorderLevel"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidorderprepqty() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidorderprepqty = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidorderprepqty"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtslsfrom() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.txtslsfrom = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtslsfrom"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtslsfto() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.txtslsfto = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtslsfto"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidMedType() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidMedType = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidMedType"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnQtyDecimal() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hdnQtyDecimal = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnQtyDecimal"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidrateDecimal() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidrateDecimal = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidrateDecimal"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnExcludeItems() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hdnExcludeItems = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnExcludeItems"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The field is read-only and has autocomplete turned off, but it is still posted with the
        ''' form, so the server can read any value placed in it. Size is a width in characters: 15
        ''' here and 11 for Datelbl.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlindentnumber() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.indentnumber = __ctrl
            __ctrl.Name = "indentnumber"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "indentnumber"
            __ctrl.Size = 15
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDatelbl() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.Datelbl = __ctrl
            __ctrl.Name = "Datelbl"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "Datelbl"
            __ctrl.Size = 11
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return __ctrl
        End Function

        ''' <summary>
        ''' maxlength caps typed input at 100 characters. The single-space literal child becomes the
        ''' textarea's initial content, so the field starts out holding one space rather than being
        ''' empty.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRemarks() As HtmlTextArea
            Dim __ctrl As HtmlTextArea
            __ctrl = New HtmlTextArea()
            Me.txtRemarks = __ctrl
            __ctrl.Name = "txtRemarks"
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "100")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 19px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtRemarks"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(" "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' A mandatory full-row text input. The hidden txtoutlethidden is added immediately after
        ''' it inside IndentDataDiv.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtOutlet() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtOutlet = __ctrl
            __ctrl.Name = "txtOutlet"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtOutlet"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtoutlethidden() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.txtoutlethidden = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtoutlethidden"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Select"
            Return __ctrl
        End Function

        ''' <summary>
        ''' This is the only item marked Selected, so "Specific" with value S is the initial choice.
        ''' The "Select" item built above has no Value and posts its text instead.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Selected = True
            __ctrl.Value = "S"
            __ctrl.Text = "Specific"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Value = "H"
            __ctrl.Text = "Based on Sales"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control15()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control16()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ListItem = Me.__BuildControl__control17()
            __ctrl.Add(__ctrl3)
        End Sub

        ''' <summary>
        ''' AutoPostBack submits the form whenever the selection changes, so each change among
        ''' Select, S and H reaches the server as a postback.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlIndentTypeDdl() As DropDownList
            Dim __ctrl As DropDownList
            __ctrl = New DropDownList()
            Me.IndentTypeDdl = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.AutoPostBack = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("name", "IndentTypeDdl")
            CType(__ctrl, IAttributeAccessor).SetAttribute("size", "1")
            __ctrl.ID = "IndentTypeDdl"
            __ctrl.CssClass = "Mandatory"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%;")
            Me.__BuildControl__control14(__ctrl.Items)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Type button means it does not submit the form by itself. Anything it does comes from
        ''' script attached to it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnOutletChange() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            Me.BtnOutletChange = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.Value = "Retrieve"
            __ctrl.ID = "BtnOutletChange"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 115px;" & vbCrLf & "                                            height: 29px; margin: 0px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidInSlno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidInSlno = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidInSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidIndentNo() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidIndentNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidIndentNo"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Alternates resource literals with controls in this order: indentnumber, Datelbl,
        ''' txtRemarks, txtOutlet, txtoutlethidden, IndentTypeDdl and BtnOutletChange, then
        ''' hidInSlno and hidIndentNo after the table closes. The resource ranges continue from the
        ''' head: 58768+403=59171, +319=59490, +301=59791, +366=60157, and the last segment runs to
        ''' 60451.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlIndentDataDiv() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.IndentDataDiv = __ctrl
            __ctrl.ID = "IndentDataDiv"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            Dim __ctrl1, __ctrl2 As HtmlInputText
            Dim __ctrl3 As HtmlTextArea
            Dim __ctrl4 As HtmlInputText
            Dim __ctrl5 As HtmlInputHidden
            Dim __ctrl6 As DropDownList
            Dim __ctrl7 As HtmlInputButton
            Dim __ctrl8, __ctrl9 As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(58768, 403, True))
            __ctrl1 = Me.__BuildControlindentnumber()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59171, 319, True))
            __ctrl2 = Me.__BuildControlDatelbl()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59490, 301, True))
            __ctrl3 = Me.__BuildControltxtRemarks()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59791, 366, True))
            __ctrl4 = Me.__BuildControltxtOutlet()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            __ctrl5 = Me.__BuildControltxtoutlethidden()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(60157, 294, True))
            __ctrl6 = Me.__BuildControlIndentTypeDdl()
            __parser.AddParsedSubObject(__ctrl6)
            ' These inline literals close table cells and rows that were opened inside resource
            ' segments. The table tags are therefore split between resource text and code, and
            ' changing one side without the other breaks the nesting.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            __ctrl7 = Me.__BuildControlBtnOutletChange()
            __parser.AddParsedSubObject(__ctrl7)
            ' Closes the table, so the two hidden inputs that follow sit inside IndentDataDiv but
            ' outside the table.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                            "))
            __ctrl8 = Me.__BuildControlhidInSlno()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            __ctrl9 = Me.__BuildControlhidIndentNo()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Unlike the HtmlInputHidden fields above, this is a WebControls HiddenField, which also
        ''' provides a ValueChanged server event.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMode() As HiddenField
            Dim __ctrl As HiddenField
            __ctrl = New HiddenField()
            Me.hdnMode = __ctrl
            __ctrl.ID = "hdnMode"
            Return __ctrl
        End Function

        ''' <summary>
        ''' An empty span with a server ID, so server code can set its text or visibility at run
        ''' time.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSpnPurchaseDays() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("span")
            Me.SpnPurchaseDays = __ctrl
            __ctrl.ID = "SpnPurchaseDays"
            Return __ctrl
        End Function

    End Class

End Namespace
