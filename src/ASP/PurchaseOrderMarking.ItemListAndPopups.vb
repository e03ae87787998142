Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class pharmacystore_purchaseordermarking_aspx
    Inherits Global.PharmacyStore_PurchaseOrderMarking

    ''' <summary>
    ''' Copies the row's RemoveMode value into its hidden input when RptPurchase binds, so the value
    ''' reaches the browser and comes back on postback. The cast assumes the input sits in a
    ''' RepeaterItem, and DataItem("RemoveMode") is looked up late, at run time, so a renamed column
    ''' fails only when a row binds; Convert.ToString turns Nothing or DBNull into an empty string.
    ''' </summary>
    Public Sub __DataBinding__control78(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("RemoveMode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidSaved input with no Value of its own; it stays empty until the SaveMode
    ''' binding below runs for the row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSaved"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control79
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills hidSaved from the row's SaveMode column, with the same late-bound lookup and the same
    ''' empty result for Nothing or DBNull as the RemoveMode binding.
    ''' </summary>
    Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("SaveMode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hidCanRemarks; its value comes only from the Remarks binding below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCanRemarks"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control80
        Return ctrl
    End Function

    ''' <summary>
    ''' Puts the row's Remarks into hidCanRemarks, formatted with the current culture when the
    ''' column holds something other than a string.
    ''' </summary>
    Public Sub __DataBinding__control80(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("Remarks"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The row's edit icon: raises the repeater's EditRow command with the row's SLno.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As ImageButton
        ' ApplyStyleSheetSkin runs before the properties are set, so the ID, CSS class, image,
        ' tooltip and command name assigned next win over any skin value for the same property.
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgEdit"
        ctrl.CssClass = "imgEdit NewButton"
        ctrl.ImageUrl = "../Img/edit.png"
        ctrl.ToolTip = "Edit Row"
        ctrl.CommandName = "EditRow"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px")
        ' Without this handler CommandArgument would stay empty and an EditRow command would not
        ' say which row it came from.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control81
        Return ctrl
    End Function

    ''' <summary>
    ''' The row's command icons (edit and delete) carry the row's SLno as CommandArgument and data-CArgument.
    ''' </summary>
    Public Sub __DataBinding__control81(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Reads the SLno column rather than the row position, so the argument follows the data
        ' item; a Nothing or DBNull SLno gives an empty argument. data-CArgument is copied after
        ' CommandArgument is set, so client script sees the same text the server receives.
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(Container.DataItem("SLno"), System.Globalization.CultureInfo.CurrentCulture)
        target.Attributes("data-CArgument") = target.CommandArgument
    End Sub

    ''' <summary>
    ''' The row's delete icon: the client script posts btnDelete when a reason is typed, else this
    ''' button raises the repeater's DeleteRow command with the row's SLno.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As ImageButton
        ' Built like the edit icon: the skin is applied first, so the explicit values below
        ' override it.
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgDelete"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px")
        ctrl.CssClass = "imgDelete NewButton"
        ctrl.ImageUrl = "../Img/boxclose.png"
        ctrl.ToolTip = "Delete Row"
        ctrl.CommandName = "DeleteRow"
        ' Wired to __DataBinding__control81, the edit icon's handler, so a DeleteRow command
        ' arrives with the same SLno argument as that row's EditRow.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control81
        Return ctrl
    End Function

    ''' <summary>
    ''' RptPurchase's row: the cells of controls 35 to 78, then the row's saved state, its remarks
    ''' and its edit and delete icons.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(ByVal __ctrl As Control)
        ' The order of these calls is the order of the row's markup: literals between the controls
        ' carry the opening and closing td tags, so moving, adding or dropping a call shifts every
        ' later control into another cell. The method runs once per item, so each row gets fresh
        ' controls with the same IDs, which the RepeaterItem keeps distinct.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.__BuildControl__control35())
        parser.AddParsedSubObject(Me.__BuildControl__control36())
        parser.AddParsedSubObject(Me.__BuildControl__control37())
        parser.AddParsedSubObject(Me.__BuildControl__control38())
        parser.AddParsedSubObject(Me.__BuildControl__control39())
        parser.AddParsedSubObject(Me.__BuildControl__control40())
        parser.AddParsedSubObject(Me.__BuildControl__control41())
        parser.AddParsedSubObject(Me.__BuildControl__control42())
        parser.AddParsedSubObject(Me.__BuildControl__control43())
        parser.AddParsedSubObject(Me.__BuildControl__control44())
        parser.AddParsedSubObject(Me.__BuildControl__control45())
        parser.AddParsedSubObject(Me.__BuildControl__control46())
        parser.AddParsedSubObject(Me.__BuildControl__control47())
        parser.AddParsedSubObject(Me.__BuildControl__control48())
        parser.AddParsedSubObject(Me.__BuildControl__control49())
        parser.AddParsedSubObject(Me.__BuildControl__control50())
        parser.AddParsedSubObject(Me.__BuildControl__control51())
        parser.AddParsedSubObject(Me.__BuildControl__control52())
        parser.AddParsedSubObject(Me.__BuildControl__control53())
        parser.AddParsedSubObject(Me.__BuildControl__control54())
        parser.AddParsedSubObject(Me.__BuildControl__control55())
        parser.AddParsedSubObject(Me.__BuildControl__control56())
        parser.AddParsedSubObject(Me.__BuildControl__control57())
        parser.AddParsedSubObject(Me.__BuildControl__control58())
        parser.AddParsedSubObject(Me.__BuildControl__control59())
        parser.AddParsedSubObject(Me.__BuildControl__control60())
        parser.AddParsedSubObject(Me.__BuildControl__control61())
        parser.AddParsedSubObject(Me.__BuildControl__control62())
        parser.AddParsedSubObject(Me.__BuildControl__control63())
        parser.AddParsedSubObject(Me.__BuildControl__control64())
        parser.AddParsedSubObject(Me.__BuildControl__control65())
        parser.AddParsedSubObject(Me.__BuildControl__control66())
        parser.AddParsedSubObject(Me.__BuildControl__control67())
        parser.AddParsedSubObject(Me.__BuildControl__control68())
        parser.AddParsedSubObject(Me.__BuildControl__control69())
        parser.AddParsedSubObject(Me.__BuildControl__control70())
        parser.AddParsedSubObject(Me.__BuildControl__control71())
        parser.AddParsedSubObject(Me.__BuildControl__control72())
        parser.AddParsedSubObject(Me.__BuildControl__control73())
        parser.AddParsedSubObject(Me.__BuildControl__control74())
        parser.AddParsedSubObject(Me.__BuildControl__control75())
        parser.AddParsedSubObject(Me.__BuildControl__control76())
        parser.AddParsedSubObject(Me.__BuildControl__control77())
        parser.AddParsedSubObject(Me.__BuildControl__control78())
        parser.AddParsedSubObject(Me.__BuildControl__control79())
        parser.AddParsedSubObject(Me.__BuildControl__control80())
        parser.AddParsedSubObject(Me.__BuildControl__control81())
        ' Ends the cell that holds the edit icon and opens the narrow tddelete cell, so the delete
        ' icon added next sits in a cell of its own.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""tddelete"" style=""width: 2%; height: 20px;"">" & vbCrLf & "                                    "))
        parser.AddParsedSubObject(Me.__BuildControl__control82())
        ' Closes the delete cell and the row's tr; the next item's markup, or the footer row,
        ' follows straight after.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' RptPurchase's footer: the edit row that EditRow fills and AddRow reads back. The code-behind
    ''' reaches it as the footer item's first control, so every field sits in that row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control83(ByVal __ctrl As Control)
        ' The first cell spans two columns and stays empty; the nine text boxes fill the columns
        ' after it.
        Dim row As New HtmlGenericControl("tr")
        row.TemplateControl = Me
        row.Attributes("class") = "TableData"
        Dim cell As New HtmlGenericControl("td")
        cell.Attributes("colspan") = "2"
        row.Controls.Add(cell)
        ' Each ID gets its own td and TextBox in the array's order, so reordering the array moves
        ' the boxes between columns while lookups by ID still find them.
        For Each id As String In New String() {"txtmcc_alias", "txtitc_desc", "txtor_Date", "txtORN_PHQOH", "txtORN_QOH", "txtORN_REORDER", "txtORN_MANUAL", "txtORN_FREE", "txtpdN_RATE"}
            cell = New HtmlGenericControl("td")
            Dim box As New TextBox()
            box.TemplateControl = Me
            box.ID = id
            CType(box, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            ' StartsWith is case-sensitive, so the five txtORN_ boxes and txtpdN_RATE get the
            ' numOnly key filter, while the alias, description and date boxes accept any key.
            If id.StartsWith("txtORN") OrElse id = "txtpdN_RATE" Then CType(box, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            cell.Controls.Add(box)
            row.Controls.Add(cell)
        Next
        ' The last cell gathers fifteen hidden inputs and the add button; the names of most of
        ' them mirror the item row's hidden fields, such as txthid_itcode beside hiditcode or
        ' txthid_orgmrp beside hdn_orgmrp.
        cell = New HtmlGenericControl("td")
        For Each id As String In New String() {"txtITEMhideList", "hidFootItemSlno", "txthid_incslno", "txthid_itnslno", "txthid_itcode", "txthid_stcode", "txthid_hidinno", "txthid_quno", "txthid_txcode", "txthid_pdnstrip", "txthid_purtype", "txthid_freetype", "txthid_itnmrp", "txthid_itnpack", "txthid_orgmrp"}
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = id
            cell.Controls.Add(hidden)
        Next
        Dim imgAdd As New ImageButton()
        imgAdd.TemplateControl = Me
        imgAdd.ID = "imgAdd"
        imgAdd.ImageUrl = "../Img/add.png"
        imgAdd.ToolTip = "Update Row"
        imgAdd.CommandName = "AddRow"
        ' With Visible False the button is left out of the markup entirely, so no AddRow command
        ' can come from it until server code sets Visible to True.
        imgAdd.Visible = False
        cell.Controls.Add(imgAdd)
        row.Controls.Add(cell)
        ' The row is added before the literal, so the closing tbody and table tags render after
        ' the footer row.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </tbody> </table>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRptPurchase() As Repeater
        ' Me.RptPurchase is assigned first, giving the page's field the repeater before its
        ' templates are set. Each CompiledTemplateBuilder calls its build method once per header,
        ' item or footer container as the repeater creates its items.
        Dim ctrl As New Repeater()
        Me.RptPurchase = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control32))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control34))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control83))
        ctrl.ID = "RptPurchase"
        Return ctrl
    End Function

    ''' <summary>
    ''' RptlastThreePurchase's header: opens the table that __BuildControl__control87 closes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control84(ByVal __ctrl As Control)
        ' Ten columns: the first five are left-aligned and the last five, from Rate on,
        ' right-aligned, matching the cell pattern __BuildControl__control86 builds for each row.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <table class=""table SelectRow"" style=""width: 100%; font-size: 12px;"">" & vbCrLf &
            "                                    <tr class=""TableHead""><th>Doc No</th><th>Bill No</th><th>Date</th><th>Party</th><th>Batch</th>" &
            "<th style=""text-align: right;"">Rate</th><th style=""text-align: right;"">Stock Value</th><th style=""text-align: right;"">Qty</th>" &
            "<th style=""text-align: right;"">Free</th><th style=""text-align: right;"">MRP</th></tr>"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As DataBoundLiteralControl
        ' Eleven static and ten data-bound strings render interleaved, as static 0, value 0,
        ' static 1, value 1 and so on up to value 9 and static 10; the DataBinding handler fills
        ' the ten values.
        Dim ctrl As New DataBoundLiteralControl(11, 10)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                    <tr class=""TableData""><td>")
        ' Static strings 1 to 4 open plain cells for values 1 to 4, and 5 to 9 open right-aligned
        ' cells for values 5 to 9; with value 0 after static 0, the row has five left cells and
        ' then five right ones, so value 4 sits under Batch and value 5 under Rate.
        For i As Integer = 1 To 4
            ctrl.SetStaticString(i, "</td><td>")
        Next
        For i As Integer = 5 To 9
            ctrl.SetStaticString(i, "</td><td style=""text-align: right;"">")
        Next
        ctrl.SetStaticString(10, "</td></tr>")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control86
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpurchasehead() As HtmlGenericControl
        ' Starts hidden with display: none and has no text of its own; the Me.purchasehead field
        ' lets server code reach it.
        Dim ctrl As New HtmlGenericControl("h3")
        Me.purchasehead = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "purchasehead"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "line-height: 1.5; margin-top: 0px; font-family: Arial, sans-serif;" & vbCrLf & "        text-transform: uppercase; padding: 5px 10px; width: 98%; top: 0px; left: 0px;" & vbCrLf & "        z-index: 20; height: 25px; background-color: rgb(44, 88, 154); color: white;" & vbCrLf & "        display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlBTNpopup() As Button
        ' display: none hides the button but keeps it in the rendered form, unlike Visible =
        ' False, which would leave it out of the markup.
        Dim ctrl As New Button()
        Me.BTNpopup = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "BTNpopup"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
        ctrl.Text = "Button"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlBTNOK() As Button
        ' Built the same way as BTNpopup: rendered, hidden by style, with the text Button.
        Dim ctrl As New Button()
        Me.BTNOK = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "BTNOK"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
        ctrl.Text = "Button"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnCloseRemarks() As ImageButton
        ' Sits in the divCloseRemarks box at the popup's top right; the skin is applied before
        ' ImageUrl, so the close image set here is kept.
        Dim ctrl As New ImageButton()
        Me.btnCloseRemarks = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnCloseRemarks"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "border: none;")
        ctrl.ImageUrl = "../Img/whiteclose.png"
        Return ctrl
    End Function

    ''' <summary>
    ''' One text field of the purchase order details popup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPopupText(ByVal id As String, ByVal placeholder As String, ByVal size As Integer) As HtmlInputText
        ' Every field made here shares tabindex 5, so the browser orders them by position in the
        ' document: with txtremarks at 4 and cmdSave at 11, Tab goes to remarks, then delivery,
        ' date, payment and dispatch, then OK.
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = id
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
        CType(ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", placeholder)
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: left; padding-right: 2px; width: 90%;")
        ctrl.Size = size
        Return ctrl
    End Function

    ''' <summary>
    ''' The purchase order details popup of a supplier row: delivery, date, payment, remarks and
    ''' dispatch. Its OK button (cmdSave) copies them into that row's hidden fields on the client.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivAddPurchaseOrder() As HtmlGenericControl
        ' The popup is built hidden and absolutely positioned at 20% from the top and left with
        ' z-index 999; each field is created and stored in its page field before being placed in
        ' the table.
        Dim ctrl As New HtmlGenericControl("div")
        Me.divAddPurchaseOrder = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divAddPurchaseOrder"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 45%;" & vbCrLf & "        display: none; overflow: hidden; position: absolute; z-index: 999; top: 20%;" & vbCrLf & "        left: 20%; background-color: #F5F5F5;")
        ' rowStart and rowEnd wrap each field in its own one-cell row spanning two columns, so
        ' every field sits on a centered line of its own.
        Dim rowStart As String = vbCrLf & "                <tr>" & vbCrLf & "                    <td style=""text-align: center;"" colspan=""2"">" & vbCrLf & "                        "
        Dim rowEnd As String = vbCrLf & "                    </td>" & vbCrLf & "                </tr>"
        Me.txtdelivery = Me.__BuildControlPopupText("txtdelivery", "Delivery", 60)
        ' Set at build time on every request; on a postback the submitted value replaces it when
        ' post data loads, so IMMEDIATE is only the initial value.
        Me.txtdelivery.Value = "IMMEDIATE"
        Me.txtdate = Me.__BuildControlPopupText("txtdate", "Delivery Date", 15)
        Me.txtpayment = Me.__BuildControlPopupText("txtpayment", "Payment", 60)
        ' The textarea is built by hand rather than through __BuildControlPopupText; its maxlength
        ' of 800 is an attribute for the browser, and nothing in this method checks the length.
        Me.txtremarks = New HtmlTextArea()
        Me.txtremarks.TemplateControl = Me
        Me.txtremarks.ID = "txtremarks"
        Me.txtremarks.Name = "txtremarks"
        Me.txtremarks.Rows = 2
        CType(Me.txtremarks, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(Me.txtremarks, IAttributeAccessor).SetAttribute("spellcheck", "false")
        CType(Me.txtremarks, IAttributeAccessor).SetAttribute("maxlength", "800")
        CType(Me.txtremarks, IAttributeAccessor).SetAttribute("tabindex", "4")
        CType(Me.txtremarks, IAttributeAccessor).SetAttribute("class", "Dictionary")
        CType(Me.txtremarks, IAttributeAccessor).SetAttribute("placeholder", "Remarks")
        CType(Me.txtremarks, IAttributeAccessor).SetAttribute("style", "width: 90%; margin-top: 5px;")
        Me.txtdispatch = Me.__BuildControlPopupText("txtdispatch", "Dispatch", 60)
        ' type button means clicking OK never submits the form by itself; whatever the click does
        ' is left to client script.
        Me.cmdSave = New HtmlInputButton()
        Me.cmdSave.TemplateControl = Me
        CType(Me.cmdSave, IAttributeAccessor).SetAttribute("type", "button")
        Me.cmdSave.ID = "cmdSave"
        CType(Me.cmdSave, IAttributeAccessor).SetAttribute("style", "width: 100px; cursor: pointer;" & vbCrLf & "                            margin: 1em; float: right;")
        CType(Me.cmdSave, IAttributeAccessor).SetAttribute("tabindex", "11")
        CType(Me.cmdSave, IAttributeAccessor).SetAttribute("class", "NewButton")
        Me.cmdSave.Value = "OK"
        ' Children are appended in markup order: the close box, then the rows for delivery, date,
        ' payment, remarks and dispatch, then OK, and last an empty right-floated div.
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divCloseRemarks"" style=""position: absolute; top: 3px; right: 3px; border-bottom-color: white;" & vbCrLf & "            border-bottom-width: 1px; background-color: rgb(211, 71, 27);"">" & vbCrLf & "            "))
        parser.AddParsedSubObject(Me.__BuildControlbtnCloseRemarks())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <div>" & vbCrLf & "            <table cellpadding=""1"" cellspacing=""0"" style=""font-size: 11px; width: 100%; text-align: center;" & vbCrLf & "                height: 100%; margin-top: 2%;"">" & rowStart))
        parser.AddParsedSubObject(Me.txtdelivery)
        parser.AddParsedSubObject(New LiteralControl(rowEnd & rowStart))
        parser.AddParsedSubObject(Me.txtdate)
        parser.AddParsedSubObject(New LiteralControl(rowEnd & rowStart))
        parser.AddParsedSubObject(Me.txtpayment)
        parser.AddParsedSubObject(New LiteralControl(rowEnd & rowStart))
        parser.AddParsedSubObject(Me.txtremarks)
        parser.AddParsedSubObject(New LiteralControl(rowEnd & rowStart))
        parser.AddParsedSubObject(Me.txtdispatch)
        parser.AddParsedSubObject(New LiteralControl(rowEnd & vbCrLf & "            </table>" & vbCrLf & "            "))
        parser.AddParsedSubObject(Me.cmdSave)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <div style=""float: right;"">" & vbCrLf & "        </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

End Class
End Namespace
