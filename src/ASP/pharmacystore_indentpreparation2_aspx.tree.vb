Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_indentpreparation2_aspx
    Inherits Global.PharmacyStore_Indent_Preparation2

    ''' <summary>
    ''' Shared across all instances of the page; FrameworkInitialize hands it to
    ''' SetStringResourcePointer so that every CreateResourceBasedLiteralControl call can read its
    ''' markup from it.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Shared dependency list that FrameworkInitialize passes to AddWrappedFileDependencies once
    ''' the control tree exists.
    ''' </summary>
    Private Shared __fileDependencies As Object

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''form1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim panel As New UpdatePanel()
        ' The WithEvents field is set before the panel is configured, so the code-behind's
        ' UpdatePanel1 refers to this same instance.
        UpdatePanel1 = panel
        ' The content is not built here: the delegate defers the call to __BuildControl__control13
        ' until the panel instantiates its template.
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13))
        panel.ID = "UpdatePanel1"
        ' The panel's existing Triggers collection is passed in to be filled, so triggers are in
        ' place before the panel is returned.
        __BuildControl__control138(panel.Triggers)
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim frm As New HtmlForm()
        form1 = frm
        frm.ID = "form1"
        Dim scriptMgr As ScriptManager
        Dim orderInput, daysFromInput, daysToInput As HtmlInputText
        Dim medTypeList As DropDownList
        Dim excludeItemsCheck As HtmlInputCheckBox
        Dim loadMessage As UpdateProgress
        Dim panel As UpdatePanel
        ' Children are added through IParserAccessor in the order they render, so literal HTML and
        ' server controls must alternate exactly as written to keep the markup well formed.
        Dim parser As IParserAccessor = frm
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        scriptMgr = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptMgr)
        ' This literal's markup comes from the shared string resource rather than an inline
        ' string, so it depends on the resource pointer set in FrameworkInitialize.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(66055, 599, True))
        orderInput = __BuildControltxtOrder()
        parser.AddParsedSubObject(orderInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(66654, 385, True))
        daysFromInput = __BuildControltxtDaysFrom()
        parser.AddParsedSubObject(daysFromInput)
        ' This literal closes the cell holding the "from" input and opens the cell for the "to"
        ' input, placing the two inputs side by side.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td>" & vbCrLf & "                        To" & vbCrLf & "                    </td>" & vbCrLf & "                    <td>" & vbCrLf & "                        "))
        daysToInput = __BuildControltxtDaysTo()
        parser.AddParsedSubObject(daysToInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67039, 323, True))
        medTypeList = __BuildControlDdlMedType()
        parser.AddParsedSubObject(medTypeList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </span>" & vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td colspan=""2"">" & vbCrLf & "                        "))
        excludeItemsCheck = __BuildControlChkExcludeItems()
        parser.AddParsedSubObject(excludeItemsCheck)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67362, 667, True))
        loadMessage = __BuildControldivLoadMessage()
        parser.AddParsedSubObject(loadMessage)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68029, 710, True))
        ' The update panel is added after the progress indicator and last among the form's
        ' controls, so its partially refreshed content renders below the inputs.
        panel = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(panel)
        ' This literal closes the form's outer div and emits a hidden iframe with a fixed id.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    <iframe id=""ItemWiseSearch"" style=""display: none;""></iframe>" & vbCrLf & "    "))
        Return frm
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_indentpreparation2_aspx)
        ' InitializeCulture runs before any control is created, so culture settings are in place
        ' when the children are built.
        InitializeCulture()
        Dim head As HtmlHead
        Dim frm As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = __BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        frm = __BuildControlform1()
        parser.AddParsedSubObject(frm)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' This must run before __BuildControlTree, because the resource-based literals built there
        ' read from this pointer.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        ' ValidateInput is called after the tree is built, so request validation applies when the
        ' request collections are later read.
        Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' A fixed value identifying this page type.
        Return 880846113
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace

Namespace __ASP
''' <summary>
''' Lets the page be created through a plain shared method instead of reflection.
''' </summary>
Friend Class FastObjectFactory_app_web_indentpreparation2_aspx_90240c59

    ''' <summary>
    ''' The private constructor blocks instances; the class is used only through its shared factory
    ''' method.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function Create_ASP_pharmacystore_indentpreparation2_aspx() As Object
        ' Each call returns a new, separate page instance.
        Return New Global.ASP.pharmacystore_indentpreparation2_aspx()
    End Function
End Class
End Namespace
