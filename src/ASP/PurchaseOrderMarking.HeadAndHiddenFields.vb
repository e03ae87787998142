Option Explicit On

Imports System.Web
Imports System.Web.Caching
Imports System.Web.HttpContext
Imports System.Web.Profile
Imports System.Web.Security
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl


Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Partial Public Class pharmacystore_purchaseordermarking_aspx
    Inherits Global.PharmacyStore_PurchaseOrderMarking
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared flag for the one-time setup in the constructor. It is set only after both shared
    ''' fields below are filled, so every later instance reuses them and skips that work.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Holds the page's string resource, read once. CreateResourceBasedLiteralControl and
    ''' WriteUTF8ResourceString each copy a slice of it, chosen by offset and length.
    ''' FrameworkInitialize points the page at it before any of those run.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Wrapped form of the page's two source paths. FrameworkInitialize passes it to
    ''' AddWrappedFileDependencies on every instance.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Sets the app-relative path on every instance. Relative links in the head, such as
        ' "../css/..." and "css/CommonStyles.css", are read against the PharmacyStore folder of
        ' this path.
        Me.AppRelativeVirtualPath = "~/PharmacyStore/PurchaseOrderMarking.aspx"
        ' Only the first instance in the application domain reads the resource and builds the
        ' dependency list. Later instances find __initialized already True and use the shared
        ' fields as they stand.
        If (Not __initialized) Then
            __stringResource = Me.ReadStringResource()
            ' New String(1) gives two slots, indices 0 and 1, one for each path below.
            Dim dependencies() As String = New String(1) {}
            dependencies(0) = "~/PharmacyStore/PurchaseOrderMarking.aspx"
            dependencies(1) = "~/PharmacyStore/PurchaseOrderMarking.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Set on every request, unlike the guarded block above, so each request gets this timeout
        ' value.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False means handlers such as Page_Load are not wired up by name. Any page event
    ''' handler has to be connected explicitly to run.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Title element whose text comes from a single literal child. It renders as Controls(0) of the
    ''' head.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As Global.System.Web.UI.HtmlControls.HtmlTitle
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlTitle
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlTitle()
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Purchase Order Marking"))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Meta element that declares the UTF-8 content type. It is Controls(1) of the head.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As Global.System.Web.UI.HtmlControls.HtmlMeta
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlMeta
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlMeta()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
        __ctrl.Content = "text/html; charset=utf-8"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Each stylesheet link is built the same way: href plus rel and type set as plain attributes.
    ''' Their order in __BuildControlHead1 fixes their indices, and __RenderHead1 uses those
    ''' indices.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As Global.System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlLink
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlLink()
        __ctrl.Href = "../css/EMRStyle.css"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As Global.System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlLink
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlLink()
        __ctrl.Href = "../css/EMRPatientRecord.css"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As Global.System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlLink
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlLink()
        __ctrl.Href = "../css/NSStyle.css"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As Global.System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlLink
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlLink()
        __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As Global.System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlLink
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlLink()
        __ctrl.Href = "../CSS/jquery-DT-pagination.css"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As Global.System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlLink
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlLink()
        __ctrl.Href = "../CSS/jquery.datetimepicker.css"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    ''' <summary>
    ''' This is the only link whose path does not start with "../", so it points into a css folder
    ''' under PharmacyStore itself.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As Global.System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlLink
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlLink()
        __ctrl.Href = "css/CommonStyles.css"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds Head1 with nine children in a fixed order: title, meta, then seven stylesheets.
    ''' __RenderHead1 picks them out by index 0 to 8, so adding, removing or reordering a child here
    ''' shifts every index it uses.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As Global.System.Web.UI.HtmlControls.HtmlHead
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlHead
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlHead("head")
        Me.Head1 = __ctrl
        __ctrl.ID = "Head1"
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.__BuildControl__control2())
        __parser.AddParsedSubObject(Me.__BuildControl__control3())
        __parser.AddParsedSubObject(Me.__BuildControl__control4())
        __parser.AddParsedSubObject(Me.__BuildControl__control5())
        __parser.AddParsedSubObject(Me.__BuildControl__control6())
        __parser.AddParsedSubObject(Me.__BuildControl__control7())
        __parser.AddParsedSubObject(Me.__BuildControl__control8())
        __parser.AddParsedSubObject(Me.__BuildControl__control9())
        __parser.AddParsedSubObject(Me.__BuildControl__control10())
        ' The render delegate replaces normal child rendering with __RenderHead1. This lets script
        ' tags and resource text sit between the link elements, which the child list alone cannot
        ' hold.
        __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__RenderHead1))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes the head contents in this sequence: controls 0 to 4 (title, meta, three stylesheets),
    ''' a resource slice, control 5, two script tags, controls 6 and 7, one script tag, control 8,
    ''' then three resource slices. The current date and a session value are inserted between those
    ''' last slices.
    ''' </summary>
    Private Sub __RenderHead1(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        parameterContainer.Controls(0).RenderControl(__w)
        parameterContainer.Controls(1).RenderControl(__w)
        parameterContainer.Controls(2).RenderControl(__w)
        parameterContainer.Controls(3).RenderControl(__w)
        parameterContainer.Controls(4).RenderControl(__w)
        ' The resource slices run on from each other: 0 + 349 = 349, 349 + 2841 = 3190, 3190 +
        ' 6563 = 9753, and 9753 + 22296 = 32049. That last value is where the repeater header
        ' template's slice starts.
        Me.WriteUTF8ResourceString(__w, 0, 349, True)
        parameterContainer.Controls(5).RenderControl(__w)
        __w.Write(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery.dataTables.js""></script>" & vbCrLf & "    <script src=""../jqueryui/js/jquery-DT-pagination.js"" type=""text/javascript""></script>" & vbCrLf & "    ")
        parameterContainer.Controls(6).RenderControl(__w)
        parameterContainer.Controls(7).RenderControl(__w)
        __w.Write(vbCrLf & "    <script src=""../jqueryui/js/jquery.datetimepicker.js"" type=""text/javascript""></script>" & vbCrLf & "    ")
        parameterContainer.Controls(8).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 349, 2841, True)
        ' Writes today's date as two-digit day, two-digit month and four-digit year, separated by
        ' slashes. Using InvariantCulture keeps the slashes no matter what culture
        ' InitializeCulture set.
        __w.Write(System.DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture))
        Me.WriteUTF8ResourceString(__w, 3190, 6563, True)
        ' Writes the session value as it is, with no encoding. If the key is absent, the value is
        ' Nothing and the writer outputs nothing at that point.
        __w.Write(Me.Session("StoreCounter"))
        Me.WriteUTF8ResourceString(__w, 9753, 22296, True)
    End Sub

    ''' <summary>
    ''' ScriptManager must exist on the page for UpdatePanel1 and updateProgress1 to work. It is
    ''' added to the form ahead of both.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As Global.System.Web.UI.ScriptManager
        Dim __ctrl As Global.System.Web.UI.ScriptManager
        __ctrl = New Global.System.Web.UI.ScriptManager()
        Me.ScriptManager1 = __ctrl
        __ctrl.ID = "ScriptManager1"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Body of the progress template, instantiated into the container passed in. It holds only the
    ''' "Working...Please Wait..." markup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                Working...Please Wait...</div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlupdateProgress1() As Global.System.Web.UI.UpdateProgress
        Dim __ctrl As Global.System.Web.UI.UpdateProgress
        __ctrl = New Global.System.Web.UI.UpdateProgress()
        Me.updateProgress1 = __ctrl
        ' CompiledTemplateBuilder wraps __BuildControl__control11, so the template's controls are
        ' created when the progress control instantiates its template, not here.
        __ctrl.ProgressTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
        __ctrl.ID = "updateProgress1"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Each hidden input below follows one pattern. The control is stored in a page field so server
    ''' code can read or set its Value, TemplateControl is set to the page, type is set to hidden,
    ''' and an ID is given. The ID is also the posted field name used on postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnpocslno() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnpocslno = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnpocslno"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdn_bulkgen() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdn_bulkgen = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdn_bulkgen"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdn_itemlimit() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdn_itemlimit = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdn_itemlimit"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Same hidden-field pattern. Only the field and the ID change, and the ID must match whatever
    ''' script or server code reads it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdn_validdays() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdn_validdays = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdn_validdays"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidHospitalRateRound() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidHospitalRateRound = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidHospitalRateRound"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidrateround() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidrateround = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidrateround"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnslno() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnslno = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnslno"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnHighlightSlno() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnHighlightSlno = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnHighlightSlno"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnHighlightSlno2() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnHighlightSlno2 = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnHighlightSlno2"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidid() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidid = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidid"
        Return __ctrl
    End Function

    ''' <summary>
    ''' A button that is present in the markup but hidden by an inline style. Because its type is
    ''' "button", clicking it does not submit the form through the browser.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtndisp() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btndisp = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btndisp"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidDeleteRow() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidDeleteRow = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidDeleteRow"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidCancelRemarks() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidCancelRemarks = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidCancelRemarks"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidQtyEdit() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidQtyEdit = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidQtyEdit"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Like btndisp, this button is hidden and typed as "button". Any action it takes has to be
    ''' started from script or from server-side wiring.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnDelete() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnDelete = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnDelete"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return __ctrl
    End Function

    ''' <summary>
    ''' This and the next two buttons are identical apart from their ID. "text" is set as a plain
    ''' attribute, which an input element does not display. Any caption shown comes from Value,
    ''' "newbutton".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnpurchaseorder() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnpurchaseorder = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnpurchaseorder"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100px; display: none; margin-top: 3px;" & vbCrLf & "                    cursor: pointer;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("text", "Update")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        __ctrl.Value = "newbutton"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnconfirmorder() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnconfirmorder = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnconfirmorder"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100px; display: none; margin-top: 3px;" & vbCrLf & "                    cursor: pointer;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("text", "Update")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        __ctrl.Value = "newbutton"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtndispmsg() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btndispmsg = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btndispmsg"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100px; display: none; margin-top: 3px;" & vbCrLf & "                    cursor: pointer;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("text", "Update")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        __ctrl.Value = "newbutton"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Repeater header template: its whole body is one resource slice starting at 32049, directly
    ''' after the head's last slice.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32049, 1890, True))
    End Sub

    ''' <summary>
    ''' DataBoundLiteralControl(5, 4) holds five static strings with four bound values between them:
    ''' static0, bound0, static1, bound1, and so on up to static4. With a row index of 0, for
    ''' example, this gives a tr with data-sucode set to the code and data-slno='1', then
    ''' data-supplier set to the name, then a td with data-slno='1'.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As Global.System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(5, 4)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                            <tr class=""TableData"" data-sucode='")
        __ctrl.SetStaticString(1, "' data-slno='")
        __ctrl.SetStaticString(2, "'" & vbCrLf & "                                data-supplier='")
        __ctrl.SetStaticString(3, "'>" & vbCrLf & "                                <td class=""highlightTR"" data-slno='")
        __ctrl.SetStaticString(4, "'>" & vbCrLf & "                                    ")
        ' DataBinding fires when the repeater binds each item, so the four bound strings are
        ' filled once per row.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control15
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the four slots of the row opening. Slot 0 is su_code, slots 1 and 3 are the 1-based
    ''' row number, and slot 2 is the HTML-encoded suc_name. The cast of BindingContainer to
    ''' RepeaterItem throws if this control is bound anywhere other than inside a repeater item.
    ''' </summary>
    Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("su_code"), System.Globalization.CultureInfo.CurrentCulture))
        ' ItemIndex counts from 0, so adding 1 numbers the rows from 1. The third item, at index
        ' 2, gets "3".
        target.SetDataBoundString(1, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("suc_name"), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(3, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Text box styled to be near-invisible: 1px wide with its text pushed off-screen. It keeps the
    ''' ChangeTxtColor and GotoNextRow handlers. Since each repeater item is a naming container, the
    ''' repeated ID txtForFocus is made unique per row in the client ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "forRowChange")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "ChangeTxtColor(this);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeyup", "GotoNextRow(this,event); return false;")
        __ctrl.ID = "txtForFocus"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 1px; border: 0px none; text-indent: -9999em; background-color: transparent;")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Seven static strings around six bound values. This closes the first cell, writes the
    ''' row-number cell, and opens the supplier cell with its data attributes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As Global.System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(7, 6)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""highlightTR"" style=""text-align: left; font-size: 12px; height: 20px; width: 2em;" & vbCrLf & "                                    padding-right: 0.3em;"" data-slno='")
        __ctrl.SetStaticString(1, "'>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(2, vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""highlightTR tdsupp"" style=""text-align: left; font-size: 12px;" & vbCrLf & "                                    height: 20px;"" data-supplier='")
        __ctrl.SetStaticString(3, "' data-sucode='")
        __ctrl.SetStaticString(4, "'" & vbCrLf & "                                    data-slno='")
        __ctrl.SetStaticString(5, "'>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(6, vbCrLf & "                                    ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control17
        Return __ctrl
    End Function

    ''' <summary>
    ''' Slots 0, 1 and 4 get the 1-based row number, slot 2 the encoded supplier name, and slot 3
    ''' the code. Slot 5 is the name shown as cell text, in proper case and encoded, so "ACME
    ''' SUPPLIES" becomes "Acme Supplies".
    ''' </summary>
    Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("suc_name"), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("su_code"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        ' CStr is used here, while slot 2 uses Convert.ToString. A DBNull suc_name becomes an
        ' empty string in slot 2, but CStr throws on it. StrConv with LocaleID 0 uses the system's
        ' locale for the casing.
        target.SetDataBoundString(5, System.Web.HttpUtility.HtmlEncode(StrConv(CStr(Container.DataItem("suc_name")), VbStrConv.ProperCase, 0)))
    End Sub

    ''' <summary>
    ''' Hidden input placed in each repeater row with ID hidItemCode. Its value is not set here but
    ''' by the __DataBinding__control18 handler attached below, once per bound row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidItemCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control18
        Return __ctrl
    End Function
End Class
End Namespace
