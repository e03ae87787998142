' Builds part of the purchase order marking page's server control tree and binds one repeater row.
' The UpdatePanel1 builder installs a content template whose builder adds hidden fields, buttons,
' repeaters and literal markup in render order. It then registers async postback triggers so the
' named buttons refresh the panel without a full page load. The RptlastThreePurchase repeater sits
' inside the hidden lastThreePurchase div and creates its item content once per row;
' __DataBind__control86 fills that row's literal from the row's columns, with decimal counts read
' from the hidrateround and hidHospitalRateRound hidden fields. Other builders create the Close,
' Update, Save, Refresh, terms and remarks controls and store each in its page field.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls


Namespace ASP
Partial Public Class pharmacystore_purchaseordermarking_aspx
    Inherits Global.PharmacyStore_PurchaseOrderMarking

    ''' <summary>
    ''' Runs when a repeater row's literal data-binds. It fills ten slots (0 to 9) that sit between
    ''' the literal's fixed markup pieces. Each slot index must match its position in that markup,
    ''' so adding or reordering columns means shifting every later index.
    ''' </summary>
    Public Sub __DataBind__control86(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' The literal's BindingContainer is the RepeaterItem for the current row, so DataItem is
        ' that row's source record. Columns are looked up by name through late binding.
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Text columns go through Convert.ToString with the current culture, so a date column such
        ' as pudDAY renders in the server culture's date format.
        target.SetDataBoundString(0, System.Convert.ToString(item.DataItem("doc"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(item.DataItem("bill"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Convert.ToString(item.DataItem("pudDAY"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, System.Convert.ToString(item.DataItem("party"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, System.Convert.ToString(item.DataItem("itc_batchno"), System.Globalization.CultureInfo.CurrentCulture))
        ' Rates and the original MRP (slot 9) are rounded to hidrateround decimals. Stock value,
        ' quantity and free quantity use hidHospitalRateRound instead. Val turns non-numeric text
        ' into 0, which means whole numbers. Example: rates 12.3456 with hidrateround "2" gives
        ' "12.35".
        target.SetDataBoundString(5, FormatNumber(CDbl(item.DataItem("rates")), CInt(Val(hidrateround.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False))
        ' TriState.False for the last argument turns off digit grouping. With hidHospitalRateRound
        ' "0", a stock value of 1500 renders as "1500", not "1,500", and 1500.6 renders as "1501".
        target.SetDataBoundString(6, FormatNumber(CDbl(item.DataItem("stkvalue")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False))
        target.SetDataBoundString(7, FormatNumber(CDbl(item.DataItem("qty")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False))
        target.SetDataBoundString(8, FormatNumber(CDbl(item.DataItem("free")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False))
        target.SetDataBoundString(9, FormatNumber(CDbl(item.DataItem("itn_originalmrp")), CInt(Val(hidrateround.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False))
    End Sub

    ''' <summary>
    ''' Item template builder. The repeater calls it once per data row, and each call adds a fresh
    ''' literal from __BuildControl__control86 to that row's container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control85(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.__BuildControl__control86())
    End Sub

    ''' <summary>
    ''' Footer template builder. It emits the closing table tag after all rows, so the header and
    ''' item markup must leave that table open.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control87(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Creates the repeater for the last-three-purchases list. It stores the repeater in its page
    ''' field before returning, and attaches header, item and footer builders. Those builders only
    ''' run when the repeater instantiates its templates during data binding.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRptlastThreePurchase() As Repeater
        Dim ctrl As Repeater = New Repeater()
        Me.RptlastThreePurchase = ctrl
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control84))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control85))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control87))
        ctrl.ID = "RptlastThreePurchase"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the lastThreePurchase div. Its inline style starts it hidden (display: none), so it
    ''' stays invisible until something changes that style. It holds the purchasehead control and
    ''' then the repeater inside an inner div. Children are added in render order, so the literal
    ''' that opens the inner div must come before the repeater and the one that closes it after.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllastThreePurchase() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.lastThreePurchase = ctrl
        ' TemplateControl is set to the page because this div is created inside UpdatePanel1's
        ' content template.
        ctrl.TemplateControl = Me
        ctrl.ID = "lastThreePurchase"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; display: none; height: auto;" & vbCrLf & "                    min-height: 107px; overflow: auto; background-color: #ECEAEF; border: rgb(44, 88, 154) solid 1px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlpurchasehead())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div style=""color: Black; margin: 0px;"">" & vbCrLf & "                        "))
        parser.AddParsedSubObject(Me.__BuildControlRptlastThreePurchase())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden input for hdnvaliddate. A hidden input's value posts back with the form, so client
    ''' script can pass data to server code through it. The extra display: none style has no visible
    ''' effect on a hidden input.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnvaliddate() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnvaliddate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnvaliddate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden button that is never shown on screen. Its ServerClick is registered below as an async
    ''' trigger, so a scripted click on it refreshes UpdatePanel1 by partial postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtndisppurch() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btndisppurch = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btndisppurch"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden inputs hiditcode, hidmedicide and hidsupplier follow the same pattern as hdnvaliddate
    ''' and are added at the end of the panel content.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhiditcode() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hiditcode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditcode"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidmedicide() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidmedicide = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidmedicide"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidsupplier() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidsupplier = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidsupplier"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Content template builder for UpdatePanel1. Everything added here re-renders when the panel
    ''' refreshes. Child order is render order, and the closing div tags in the later literals
    ''' balance divs opened in earlier literal and resource segments. Moving or dropping one piece
    ''' breaks the HTML nesting.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhdnpocslno())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhdn_bulkgen())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhdn_itemlimit())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhdn_validdays())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhidHospitalRateRound())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhidrateround())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhdnslno())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhdnHighlightSlno())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhdnHighlightSlno2())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhidid())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlbtndisp())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhidDeleteRow())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhidCancelRemarks())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhidQtyEdit())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlbtnDelete())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlbtnpurchaseorder())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlbtnconfirmorder())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlbtndispmsg())
        ' Inserts a block of markup loaded from the page's resource data, not an inline string. It
        ' sits between btndispmsg and rptList, and later literals close the divs it opens.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(41597, 485, True))
        parser.AddParsedSubObject(Me.__BuildControlrptList())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div class=""Clear"">" & vbCrLf & "                </div>" & vbCrLf & "                <div id=""div3"" style=""height: 40%;"">" & vbCrLf & "                    <div id=""tblheader2"" class=""TableHead2"" style=""height: 2.3em;"">" & vbCrLf & "                        "))
        parser.AddParsedSubObject(Me.__BuildControldivpurchasemain())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlhdnMode())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlRptPurchase())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControldivAddPurchaseOrder())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlBTNpopup())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlBTNOK())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                "))
        ' The hidden last-purchases div and its hidden inputs and button are appended after the
        ' main panel content, inside the same content template.
        parser.AddParsedSubObject(Me.__BuildControllastThreePurchase())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhdnvaliddate())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlbtndisppurch())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhiditcode())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhidmedicide())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlhidsupplier())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' Each trigger builder names a control by its ID string and the event to watch. HTML input
    ''' buttons raise ServerClick, and Web Forms Buttons raise Click. Renaming a control's ID
    ''' without updating its trigger stops the trigger from resolving.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "btndisp"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "btnDelete"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "btndisppurch"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "cmdSavenew"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "btnRefresh"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "btnUpdate"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "btnconfirmorder"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' Adds seven async postback triggers to UpdatePanel1. An event from any of btndisp, btnDelete,
    ''' btndisppurch, cmdSavenew, btnRefresh, btnUpdate or btnconfirmorder then runs as a partial
    ''' postback, and the panel re-renders instead of the whole page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control88(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim btndispTrigger As AsyncPostBackTrigger = Me.__BuildControl__control89()
        __ctrl.Add(btndispTrigger)
        Dim btnDeleteTrigger As AsyncPostBackTrigger = Me.__BuildControl__control90()
        __ctrl.Add(btnDeleteTrigger)
        Dim btndisppurchTrigger As AsyncPostBackTrigger = Me.__BuildControl__control91()
        __ctrl.Add(btndisppurchTrigger)
        Dim cmdSavenewTrigger As AsyncPostBackTrigger = Me.__BuildControl__control92()
        __ctrl.Add(cmdSavenewTrigger)
        Dim btnRefreshTrigger As AsyncPostBackTrigger = Me.__BuildControl__control93()
        __ctrl.Add(btnRefreshTrigger)
        Dim btnUpdateTrigger As AsyncPostBackTrigger = Me.__BuildControl__control94()
        __ctrl.Add(btnUpdateTrigger)
        Dim btnconfirmorderTrigger As AsyncPostBackTrigger = Me.__BuildControl__control95()
        __ctrl.Add(btnconfirmorderTrigger)
    End Sub

    ''' <summary>
    ''' Creates UpdatePanel1 and stores it in its page field. It attaches the content template built
    ''' by __BuildControl__control12 and then fills its trigger collection. The triggers refer to
    ''' controls by ID only, so they can be registered here before those controls are built.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As UpdatePanel = New UpdatePanel()
        Me.UpdatePanel1 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
        ctrl.ID = "UpdatePanel1"
        Me.__BuildControl__control88(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' Close button, rendered as a plain input of type button. It has no server event wiring here,
    ''' and its label shows the Alt+O shortcut text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdClose() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.cmdClose = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "cmdClose"
        ctrl.Value = "Close[Alt+O]"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; height: 30px;" & vbCrLf & "            float: right; margin-right: 1%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    ''' <summary>
    ''' Update button that starts hidden (display: none). Its ServerClick is one of UpdatePanel1's
    ''' async triggers, so clicking it refreshes the panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnUpdate() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnUpdate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnUpdate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; height: 30px; float: right;" & vbCrLf & "            margin-right: 1%; display: none;")
        CType(ctrl, IAttributeAccessor).SetAttribute("text", "Update")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.Value = "Update"
        Return ctrl
    End Function

    ''' <summary>
    ''' Save button. ApplyStyleSheetSkin runs first, so the CSS class, text and style set afterwards
    ''' override any theme skin values. With UseSubmitBehavior False, it renders as a plain button
    ''' that posts back through script rather than as a submit input. Its Click is an async trigger
    ''' of UpdatePanel1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmdSavenew() As Button
        Dim ctrl As Button = New Button()
        Me.cmdSavenew = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cmdSavenew"
        ctrl.CssClass = "NewButton"
        ctrl.Text = "Save [Alt+S]"
        ctrl.UseSubmitBehavior = False
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; height: 30px; float: right; margin-right: 1%;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Terms and conditions button. It is a client-side input button with no server handler wired
    ''' here. The visible caption comes from Value; the "text" attribute is only rendered as an
    ''' extra HTML attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnTc() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnTc = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnTc"
        CType(ctrl, IAttributeAccessor).SetAttribute("text", "View Supplier Terms & Conditions")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "SubButton")
        ctrl.Value = "View Supplier Terms and Conditions"
        Return ctrl
    End Function

    ''' <summary>
    ''' Refresh button, skinned first and then styled. Its Click is registered as an async trigger
    ''' of UpdatePanel1, and TabIndex 14 fixes its place in keyboard tab order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnRefresh() As Button
        Dim ctrl As Button = New Button()
        Me.btnRefresh = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnRefresh"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; height: 30px; float: right; margin-right: 1%;")
        ctrl.Text = "Refresh"
        ctrl.TabIndex = 14
        ctrl.CssClass = "NewButton"
        Return ctrl
    End Function

    ''' <summary>
    ''' Bold label shown beside the remove-reason box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblCanctext() As Label
        Dim ctrl As Label = New Label()
        Me.lblCanctext = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblCanctext"
        ctrl.Text = "Reason for remove :"
        ctrl.Font.Bold = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Text area for the reason a row is removed. The browser enforces the maxlength of 500 only on
    ''' the client side. The inline height of 80px, not Rows = 10, decides the box's visible height.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtCancelRemarks() As HtmlTextArea
        Dim ctrl As HtmlTextArea = New HtmlTextArea()
        Me.txtCancelRemarks = ctrl
        ctrl.ID = "txtCancelRemarks"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "")
        ctrl.Rows = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin: 5px; width: 90%; height: 80px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden input that starts with an empty value. Its value posts back with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHidden1() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.Hidden1 = ctrl
        ctrl.ID = "Hidden1"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        Return ctrl
    End Function

End Class
End Namespace
