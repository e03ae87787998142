' Builds the server controls and markup for a repeater of supplier rows, plus a page header block,
' a mode field, a select-all checkbox and the leading controls of a second row layout keyed by a
' serial number. Each build function creates one control or static HTML chunk and, where a value
' comes from data, attaches a DataBinding handler; when a repeater binds, that handler casts its
' BindingContainer to the current RepeaterItem, reads a named column from DataItem and writes the
' text into a hidden input's value, a literal slot or an element attribute. Every cell and row
' carries data-slno = ItemIndex + 1, so all cells of one item share the same number that client
' script can match on. The item template adds its children in a fixed order because the static
' strings close one cell and open the next, so rendered HTML is only well formed when that order
' is kept.
Imports Microsoft.VisualBasic
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class pharmacystore_purchaseordermarking_aspx
	Inherits Global.PharmacyStore_PurchaseOrderMarking

	''' <summary>
	''' Fills a hidden input with the item's SU_CODE; the CType to RepeaterItem throws
	''' InvalidCastException if this control is ever placed outside a repeater's item template.
	''' </summary>
	Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As Web.UI.HtmlControls.HtmlInputHidden = CType(sender,Web.UI.HtmlControls.HtmlInputHidden)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		' Convert.ToString turns a Nothing or DBNull field into an empty string rather than
		' throwing, so a missing supplier code posts back as "".
		target.Value = Convert.ToString(container.DataItem("SU_CODE"),System.Globalization.CultureInfo.CurrentCulture)
	End Sub

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control19() As System.Web.UI.DataBoundLiteralControl
		' A DataBoundLiteralControl(3, 2) renders static 0, bound 0, static 1, bound 1, static 2
		' in that order, so the two bound values land inside the data-slno attribute and then as
		' the cell's visible text.
		Dim ctrl As New System.Web.UI.DataBoundLiteralControl(3, 2)
		ctrl.TemplateControl = Me
		' The text closes the previous cell and opens a right-aligned cell; the attribute's quote
		' is left open for bound slot 0 and closed by static string 1.
		ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""highlightTR"" style=""text-align: right; font-size: 12px; height: 20px;" & vbCrLf & "                                    padding-right: 20px;"" data-slno='")
		ctrl.SetStaticString(1, "'>" & vbCrLf & "                                    ")
		ctrl.SetStaticString(2, vbCrLf & "                                    ")
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control19)
		Return ctrl
	End Function

	''' <summary>
	''' Sets slot 0 to the one-based row number and slot 1 to the item's amt value, matching the two
	''' gaps left by the static strings of the cell built just above.
	''' </summary>
	Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender,System.Web.UI.DataBoundLiteralControl)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		' ItemIndex is zero-based, so adding 1 gives a one-based row number; the third item,
		' ItemIndex 2, renders data-slno='3'.
		target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1,System.Globalization.CultureInfo.CurrentCulture))
		target.SetDataBoundString(1, Convert.ToString(container.DataItem("amt"),System.Globalization.CultureInfo.CurrentCulture))
	End Sub

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control20() As System.Web.UI.HtmlControls.HtmlInputHidden
		' Holds the same amt value as the visible cell text so that the amount travels with a form
		' post, where literal text would not.
		Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
		ctrl.TemplateControl = Me
		ctrl.Attributes("type") = "hidden"
		ctrl.ID = "hdnamt"
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control20)
		Return ctrl
	End Function

	Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As Web.UI.HtmlControls.HtmlInputHidden = CType(sender,Web.UI.HtmlControls.HtmlInputHidden)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		target.Value = Convert.ToString(container.DataItem("amt"),System.Globalization.CultureInfo.CurrentCulture)
	End Sub

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control21() As System.Web.UI.DataBoundLiteralControl
		' Same three-static, two-bound shape as the amount cell, but left-aligned and showing
		' pod_validupto instead of amt.
		Dim ctrl As New System.Web.UI.DataBoundLiteralControl(3, 2)
		ctrl.TemplateControl = Me
		ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""highlightTR"" style=""text-align: left; font-size: 12px; height: 20px;""" & vbCrLf & "                                    data-slno='")
		ctrl.SetStaticString(1, "'>" & vbCrLf & "                                    ")
		ctrl.SetStaticString(2, vbCrLf & "                                    ")
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control21)
		Return ctrl
	End Function

	Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender,System.Web.UI.DataBoundLiteralControl)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1,System.Globalization.CultureInfo.CurrentCulture))
		' The value is converted with the current culture, so if the item holds a date or number,
		' its text form follows the culture of the request thread.
		target.SetDataBoundString(1, Convert.ToString(container.DataItem("pod_validupto"),System.Globalization.CultureInfo.CurrentCulture))
	End Sub

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control22() As System.Web.UI.HtmlControls.HtmlInputHidden
		' Hidden copy of pod_validupto; together with the inputs that follow it sits inside the
		' validity cell, which stays open until the next literal emits "</td>".
		Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
		ctrl.TemplateControl = Me
		ctrl.Attributes("type") = "hidden"
		ctrl.ID = "hdnvalidupto"
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control22)
		Return ctrl
	End Function

	Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As Web.UI.HtmlControls.HtmlInputHidden = CType(sender,Web.UI.HtmlControls.HtmlInputHidden)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		target.Value = Convert.ToString(container.DataItem("pod_validupto"),System.Globalization.CultureInfo.CurrentCulture)
	End Sub

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control23() As System.Web.UI.HtmlControls.HtmlInputHidden
		Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
		ctrl.TemplateControl = Me
		ctrl.Attributes("type") = "hidden"
		' Has no DataBinding handler: every row starts with "IMMEDIATE" regardless of data, and
		' the hdndel class gives client code a per-row selector for it.
		ctrl.ID = "hiddelivery"
		ctrl.Attributes("class") = "hdndel"
		ctrl.Value = "IMMEDIATE"
		Return ctrl
	End Function

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control24() As System.Web.UI.HtmlControls.HtmlInputHidden
		' This and the next three hidden inputs (hiddeldate, hidpayment, hidremark, hiddespatch)
		' get no initial value and no binding handler, so nothing in this file puts data into
		' them.
		Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
		ctrl.TemplateControl = Me
		ctrl.Attributes("type") = "hidden"
		ctrl.ID = "hiddeldate"
		Return ctrl
	End Function

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control25() As System.Web.UI.HtmlControls.HtmlInputHidden
		Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
		ctrl.TemplateControl = Me
		ctrl.Attributes("type") = "hidden"
		ctrl.ID = "hidpayment"
		Return ctrl
	End Function

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control26() As System.Web.UI.HtmlControls.HtmlInputHidden
		Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
		ctrl.TemplateControl = Me
		ctrl.Attributes("type") = "hidden"
		ctrl.ID = "hidremark"
		Return ctrl
	End Function

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control27() As System.Web.UI.HtmlControls.HtmlInputHidden
		Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
		ctrl.TemplateControl = Me
		ctrl.Attributes("type") = "hidden"
		ctrl.ID = "hiddespatch"
		Return ctrl
	End Function

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control28() As System.Web.UI.DataBoundLiteralControl
		' With two statics and one bound slot, only the row number is injected, into this cell's
		' data-slno.
		Dim ctrl As New System.Web.UI.DataBoundLiteralControl(2, 1)
		ctrl.TemplateControl = Me
		' The leading "</td>" closes the validity cell, ending the run of hidden inputs added
		' after it.
		ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td data-slno='")
		ctrl.SetStaticString(1, "'>" & vbCrLf & "                                    ")
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control28)
		Return ctrl
	End Function

	Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender,System.Web.UI.DataBoundLiteralControl)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1,System.Globalization.CultureInfo.CurrentCulture))
	End Sub

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control29() As System.Web.UI.HtmlControls.HtmlInputCheckBox
		' Per-row selection checkbox; all rows share the ID chkmark, which the RepeaterItem naming
		' container turns into distinct client IDs.
		Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputCheckBox
		ctrl.TemplateControl = Me
		ctrl.ID = "chkmark"
		ctrl.Attributes("class") = "chkmark"
		ctrl.Attributes("type") = "checkbox"
		' The click handler is a client-side script function passed this checkbox.
		ctrl.Attributes("onclick") = "toggleSelectionRepeater(this);"
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control29)
		Return ctrl
	End Function

	Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As Web.UI.HtmlControls.HtmlInputCheckBox = CType(sender,Web.UI.HtmlControls.HtmlInputCheckBox)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		' Supplier name and code go into data- attributes so script reading the checked box can
		' get both without a server round trip.
		target.Attributes("data-supplier") = Convert.ToString(container.DataItem("suc_name"),System.Globalization.CultureInfo.CurrentCulture)
		target.Attributes("data-sucode") = Convert.ToString(container.DataItem("su_code"),System.Globalization.CultureInfo.CurrentCulture)
	End Sub

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control30() As System.Web.UI.DataBoundLiteralControl
		' Five statics and four bound slots alternate: row number, su_code, row number, su_code,
		' filling two cells with data-slno and data-sucode pairs.
		Dim ctrl As New System.Web.UI.DataBoundLiteralControl(5, 4)
		ctrl.TemplateControl = Me
		ctrl.SetStaticString(0, vbCrLf & "                                    " & vbCrLf & "                                </td>" & vbCrLf & "                                " & vbCrLf & "                                <td data-slno='")
		' The add-order image is plain markup inside the literal, not a server control, so server
		' code cannot reach it and its data-sucode is the only per-row link to the supplier.
		ctrl.SetStaticString(1, "'>" & vbCrLf & "                                    <img src=""../img/view.png"" alt="""" title=""Add Purchase Order"" id=""btnremarks"" style=""float: left;" & vbCrLf & "                                        cursor: default; padding: 0.1em;"" data-sucode='")
		ctrl.SetStaticString(2, "'" & vbCrLf & "                                        class=""NewButton"" />" & vbCrLf & "                                </td>" & vbCrLf & "                                <td data-slno='")
		' The print image starts hidden with display: none; nothing here shows it.
		ctrl.SetStaticString(3, "'>" & vbCrLf & "                                    <img src=""../Img/print.png"" alt="""" title=""Print"" id=""imgprint"" style=""float: left;" & vbCrLf & "                                        display: none; cursor: default;"" data-sucode='")
		' Closes the last cell and the table row, so this literal must stay the final child of the
		' item template.
		ctrl.SetStaticString(4, "'>" & vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        ")
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control30)
		Return ctrl
	End Function

	Public Sub __DataBind__control30(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender,System.Web.UI.DataBoundLiteralControl)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		' Slots 0 and 2 repeat the row number and slots 1 and 3 repeat su_code, in the order of
		' the gaps in the static strings above.
		target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1,System.Globalization.CultureInfo.CurrentCulture))
		target.SetDataBoundString(1, Convert.ToString(container.DataItem("su_code"),System.Globalization.CultureInfo.CurrentCulture))
		target.SetDataBoundString(2, Convert.ToString(container.ItemIndex + 1,System.Globalization.CultureInfo.CurrentCulture))
		target.SetDataBoundString(3, Convert.ToString(container.DataItem("su_code"),System.Globalization.CultureInfo.CurrentCulture))
	End Sub

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Sub __BuildControl__control14(ByVal __ctrl As Global.System.Web.UI.Control)
		' Item template body, run once per data item; each call builds a fresh set of controls,
		' and AddParsedSubObject appends them so they render in exactly this order.
		Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl

		parser.AddParsedSubObject(Me.__BuildControl__control15())
		parser.AddParsedSubObject(Me.__BuildControl__control16())
		parser.AddParsedSubObject(Me.__BuildControl__control17())
		parser.AddParsedSubObject(Me.__BuildControl__control18())
		parser.AddParsedSubObject(Me.__BuildControl__control19())
		parser.AddParsedSubObject(Me.__BuildControl__control20())
		parser.AddParsedSubObject(Me.__BuildControl__control21())
		parser.AddParsedSubObject(Me.__BuildControl__control22())
		' These whitespace literals only reproduce the markup's line breaks and indentation
		' between the hidden inputs.
		parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
		parser.AddParsedSubObject(Me.__BuildControl__control23())
		parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
		parser.AddParsedSubObject(Me.__BuildControl__control24())
		parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
		parser.AddParsedSubObject(Me.__BuildControl__control25())
		parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
		parser.AddParsedSubObject(Me.__BuildControl__control26())
		parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
		parser.AddParsedSubObject(Me.__BuildControl__control27())
		' The last three children close the validity cell, add the checkbox and finish the row, so
		' inserting controls after them would place output outside the row.
		parser.AddParsedSubObject(Me.__BuildControl__control28())
		parser.AddParsedSubObject(Me.__BuildControl__control29())
		parser.AddParsedSubObject(Me.__BuildControl__control30())
	End Sub

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Sub __BuildControl__control31(ByVal __ctrl As Global.System.Web.UI.Control)
		' Footer template with no bindings: it renders once, after all items, and closes the tbody
		' and table.
		Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl

		parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            </tbody> </table>" & vbCrLf & "                        "))
	End Sub

	'''<summary>
	'''__BuildControlrptList builds the control rptList.
	'''</summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Private Function __BuildControlrptList() As Global.System.Web.UI.WebControls.Repeater
		Dim ctrl As Global.System.Web.UI.WebControls.Repeater

		ctrl = New Global.System.Web.UI.WebControls.Repeater
		' The page field is set as soon as the repeater is created, so page code can reference
		' rptList before its templates are instantiated.
		Me.rptList = ctrl
		ctrl.TemplateControl = Me
		' Each template wraps a build method; the repeater calls the header and footer methods
		' once and the item method once per bound item.
		ctrl.HeaderTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
		ctrl.ItemTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control14))
		ctrl.FooterTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control31))
		ctrl.ID = "rptList"
		Return ctrl
	End Function

	'''<summary>
	'''__BuildControldivpurchasemain builds the control divpurchasemain.
	'''</summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Private Function __BuildControldivpurchasemain() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
		Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl

		' A styled div holding the fixed text "Last Purchase", kept in the divpurchasemain field
		' so page code can reach it.
		ctrl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
		Me.divpurchasemain = ctrl
		ctrl.TemplateControl = Me
		ctrl.Attributes("class") = "SelectAll"
		ctrl.ID = "divpurchasemain"
		ctrl.Attributes("style") = "padding: 6px; background-color: rgb(17, 169, 228);" & vbCrLf & "                            float: left; margin-top: 2px; font-size: 14px; font-weight: bold;"
		Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
		parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            Last Purchase" & vbCrLf & "                        "))
		Return ctrl
	End Function

	'''<summary>
	'''__BuildControlhdnMode builds the control hdnMode.
	'''</summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Private Function __BuildControlhdnMode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
		Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

		ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
		' Hidden input kept in the hdnMode field; it gets no value here, so any value comes from
		' other code or a post-back.
		Me.hdnMode = ctrl
		ctrl.TemplateControl = Me
		ctrl.Attributes("type") = "hidden"
		ctrl.ID = "hdnMode"
		Return ctrl
	End Function

	'''<summary>
	'''__BuildControl__control33 builds the control chkAll.
	'''</summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Private Function __BuildControl__control33() As Global.System.Web.UI.WebControls.CheckBox
		Dim ctrl As Global.System.Web.UI.WebControls.CheckBox

		ctrl = New Global.System.Web.UI.WebControls.CheckBox
		ctrl.TemplateControl = Me
		' Applies the page theme's skin for CheckBox before local settings, so the explicit
		' CssClass set below wins over a skin value.
		ctrl.ApplyStyleSheetSkin(Me)
		' Writes an empty Style attribute entry rather than leaving the attribute collection
		' untouched.
		ctrl.Attributes("Style") = ""
		ctrl.ID = "chkAll"
		ctrl.CssClass = "SelAll"
		Return ctrl
	End Function

	'''<summary>
	'''__BuildControl__control32 builds RptPurchase's header, around chkAll.
	'''</summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Private Sub __BuildControl__control32(ByVal __ctrl As Global.System.Web.UI.Control)
		' Template body that places chkAll between two blocks of static text; the checkbox is not
		' stored in a page field, so it exists only inside the template's control tree.
		Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl

		' CreateResourceBasedLiteralControl emits a stored block of static text picked by the
		' given offset and length arguments, instead of an inline string.
		parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33939, 2258, True))
		parser.AddParsedSubObject(Me.__BuildControl__control33())
		parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(36197, 587, True))
	End Sub

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control35() As System.Web.UI.DataBoundLiteralControl
		Dim ctrl As New System.Web.UI.DataBoundLiteralControl(3, 2)
		ctrl.TemplateControl = Me
		' Opens a table row and its first cell; both data-slno attributes get the same one-based
		' row number from the binding handler below.
		ctrl.SetStaticString(0, vbCrLf & "                            <tr class=""TableData"" style=""cursor: pointer;"" data-slno='")
		ctrl.SetStaticString(1, "'>" & vbCrLf & "                                <td class=""highlightTR2"" data-slno='")
		ctrl.SetStaticString(2, "' style=""width: 1em;"">" & vbCrLf & "                                    ")
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control35)
		Return ctrl
	End Function

	Public Sub __DataBind__control35(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender,System.Web.UI.DataBoundLiteralControl)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1,System.Globalization.CultureInfo.CurrentCulture))
		target.SetDataBoundString(1, Convert.ToString(container.ItemIndex + 1,System.Globalization.CultureInfo.CurrentCulture))
	End Sub

	'''<summary>
	'''__BuildControl__control36 builds the control txtForFocus2.
	'''</summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Private Function __BuildControl__control36() As Global.System.Web.UI.HtmlControls.HtmlInputText
		Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText

		ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
		ctrl.TemplateControl = Me
		' A text box shrunk to one pixel with transparent background and text pushed far
		' off-screen, so it can take focus and keystrokes while showing nothing.
		ctrl.Attributes("type") = "text"
		ctrl.Attributes("class") = "forRowChange2"
		ctrl.Attributes("onclick") = "ChangeTxtColor(this);"
		' Key-up events go to a client script function with the event object, and "return false"
		' stops the default handling of that key event.
		ctrl.Attributes("onkeyup") = "GotoNextRow2(this,event); return false;"
		ctrl.ID = "txtForFocus2"
		ctrl.Attributes("style") = "width: 1px; border: 0px none; text-indent: -9999em;" & vbCrLf & "                                        background-color: transparent;"
		Return ctrl
	End Function

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control37() As System.Web.UI.DataBoundLiteralControl
		Dim ctrl As New System.Web.UI.DataBoundLiteralControl(3, 2)
		ctrl.TemplateControl = Me
		' Opens a narrow left-aligned cell whose visible text is the item's SLno.
		ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left; width: 2%;"" class=""highlightTR2"" data-slno='")
		ctrl.SetStaticString(1, "'>" & vbCrLf & "                                    ")
		ctrl.SetStaticString(2, vbCrLf & "                                    ")
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control37)
		Return ctrl
	End Function

	Public Sub __DataBind__control37(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender,System.Web.UI.DataBoundLiteralControl)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1,System.Globalization.CultureInfo.CurrentCulture))
		' Slot 1 is the SLno column value, while slot 0 is the position-based row number, so the
		' two can differ if the data is not numbered from 1 in order.
		target.SetDataBoundString(1, Convert.ToString(container.DataItem("SLno"),System.Globalization.CultureInfo.CurrentCulture))
	End Sub

	'''<summary>
	'''__BuildControl__control38 builds the control hidSLno.
	'''</summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Private Function __BuildControl__control38() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
		Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

		ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
		ctrl.TemplateControl = Me
		ctrl.Attributes("type") = "hidden"
		' Hidden copy of SLno so the row's serial number is posted back with the form.
		ctrl.ID = "hidSLno"
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control38)
		Return ctrl
	End Function

	Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As Web.UI.HtmlControls.HtmlInputHidden = CType(sender,Web.UI.HtmlControls.HtmlInputHidden)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		target.Value = Convert.ToString(container.DataItem("SLno"),System.Globalization.CultureInfo.CurrentCulture)
	End Sub

	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Function __BuildControl__control39() As System.Web.UI.DataBoundLiteralControl
		Dim ctrl As New System.Web.UI.DataBoundLiteralControl(2, 1)
		ctrl.TemplateControl = Me
		' Opens the next cell with only the row number bound; its content comes from the controls
		' added after it.
		ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 10%;"" class=""highlightTR2"" data-slno='")
		ctrl.SetStaticString(1, "'>" & vbCrLf & "                                    ")
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control39)
		Return ctrl
	End Function

	Public Sub __DataBind__control39(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim container As Web.UI.WebControls.RepeaterItem
		Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender,System.Web.UI.DataBoundLiteralControl)
		container = CType(target.BindingContainer,Web.UI.WebControls.RepeaterItem)
		target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1,System.Globalization.CultureInfo.CurrentCulture))
	End Sub

	'''<summary>
	'''__BuildControl__control40 builds the control hidCategory.
	'''</summary>
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
	Private Function __BuildControl__control40() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
		Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

		ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
		ctrl.TemplateControl = Me
		ctrl.Attributes("type") = "hidden"
		' Hidden input named hidCategory whose value is set by its own DataBinding handler when
		' the row binds.
		ctrl.ID = "hidCategory"
		AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control40)
		Return ctrl
	End Function

End Class
End Namespace
