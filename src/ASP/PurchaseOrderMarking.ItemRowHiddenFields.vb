Option Explicit On

Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_purchaseordermarking_aspx
    Inherits Global.PharmacyStore_PurchaseOrderMarking

    '''<summary>
    '''__BuildControl__control40 building
    '''</summary>
    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Copies mcc_alias from the row's data item into the hidden input this handler is attached
        ' to. The column is looked up late, at run time, through the RepeaterItem's DataItem, and
        ' Convert.ToString with the current culture turns Nothing or DBNull into an empty string.
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("mcc_alias"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control41 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As System.Web.UI.DataBoundLiteralControl
        ' Five static and four data-bound strings render interleaved, as static 0, value 0, static
        ' 1, value 1 and so on up to static 4; __DataBind__control41 supplies the four values when
        ' the row binds.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(5, 4)
        __ctrl.TemplateControl = Me

        ' Static 0 leads into value 0, the mcc_alias text. Static 1 closes that cell and opens the
        ' description cell up to its title, which value 1 fills. Static 2 closes the title and
        ' starts data-slno for value 2, and static 3 opens the ellipsis div that value 3 fills.
        ' Static 4 closes the div but leaves the td open for the hidden inputs built next.
        __ctrl.SetStaticString(0, vbCrLf & "                                    ")
        __ctrl.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 10%;"" title='")
        __ctrl.SetStaticString(2, "'" & vbCrLf & "                                    class=""highlightTR2"" data-slno='")
        __ctrl.SetStaticString(3, "'>" & vbCrLf & "                                    <div class=""overflowEllipsis"">" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(4, "</div>" & vbCrLf & "                                    ")

        ' Registering the handler is what makes the four values appear; without it the literal
        ' would render only its static pieces.
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control41)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control41 building
    '''</summary>
    Public Sub __DataBind__control41(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' BindingContainer is the RepeaterItem being bound, so DataItem and ItemIndex below belong
        ' to this row.
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Values 1 and 3 both come from itc_desc through CStr, then StrConv ProperCase, then
        ' HtmlEncode, so ASPIRIN TAB becomes Aspirin Tab in both the tooltip and the cell text.
        ' CStr throws on a DBNull itc_desc, while Convert.ToString for value 0 gives an empty
        ' string in that case.
        __ctrl.SetDataBoundString(0, Convert.ToString(Container.DataItem("mcc_alias"), System.Globalization.CultureInfo.CurrentCulture))
        __ctrl.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(StrConv(CStr(Container.DataItem("itc_desc")), VbStrConv.ProperCase)))
        ' ItemIndex counts from 0, so the first row gets data-slno 1 and the tenth gets 10; this
        ' is the row's position, not the SLno column that the edit and delete icons carry.
        __ctrl.SetDataBoundString(2, Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        __ctrl.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(StrConv(CStr(Container.DataItem("itc_desc")), VbStrConv.ProperCase)))
    End Sub

    '''<summary>
    '''__BuildControl__control42 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Like the other hidden inputs in this row, hidItemCode gets an explicit type attribute
        ' and a DataBinding handler, and stays empty until RptPurchase binds the item; it sits
        ' inside the description cell the preceding literal left open.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hidItemCode"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control42)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control42 building
    '''</summary>
    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hidItemCode receives the SU_CODE column, while IT_CODE goes to hiditcode; code that
        ' reads these fields must follow the column, not the ID.
        target.Value = Convert.ToString(Container.DataItem("SU_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control43 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hidMedicine"

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control43)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control43 building
    '''</summary>
    Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hidMedicine gets the raw itc_desc, not the proper-cased, encoded text shown in the cell,
        ' so scripts reading it see the stored casing.
        target.Value = Convert.ToString(Container.DataItem("itc_desc"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control44 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hiditcode"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control44)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control44 building
    '''</summary>
    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hiditcode holds IT_CODE; as a hidden input it is sent back with the form on postback,
        ' like every other field this file fills.
        target.Value = Convert.ToString(Container.DataItem("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control45 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hidstcode"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control45)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control45 building
    '''</summary>
    Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ST_CODE goes through Convert.ToString with the current culture: an integer becomes its
        ' plain digits with no grouping, while a decimal uses that culture's decimal separator.
        target.Value = Convert.ToString(Container.DataItem("ST_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control46 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        ' hidinno is filled from IN_NO; the IDs in this row repeat in every RptPurchase item and
        ' stay distinct because each RepeaterItem is a naming container.
        __ctrl.ID = "hidinno"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control46)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control46 building
    '''</summary>
    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("IN_NO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control47 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hid_itnslno"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control47)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control47 building
    '''</summary>
    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hid_itnslno takes ITN_SLNO, a different column from the SLno the row's icons carry as
        ' their command argument.
        target.Value = Convert.ToString(Container.DataItem("ITN_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control48 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_quno"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control48)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control48 building
    '''</summary>
    Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hdn_quno takes qu_no; a Nothing or DBNull value leaves the field empty rather than
        ' failing.
        target.Value = Convert.ToString(Container.DataItem("qu_no"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control49 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_txcode"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control49)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control49 building
    '''</summary>
    Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hdn_txcode gets TX_CODE with the same culture-aware conversion as the other code fields.
        target.Value = Convert.ToString(Container.DataItem("TX_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control50 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_pdnstrip"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control50)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control50 building
    '''</summary>
    Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hdn_pdnstrip is filled from itn_strip; no column named pdnstrip is read.
        target.Value = Convert.ToString(Container.DataItem("itn_strip"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control51 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_purtype"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control51)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control51 building
    '''</summary>
    Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hdn_purtype takes itc_purtype, changed only by the conversion to a string.
        target.Value = Convert.ToString(Container.DataItem("itc_purtype"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control52 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_freetype"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control52)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control52 building
    '''</summary>
    Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hdn_freetype takes itc_fretype; the ID and the column are spelled differently, so a
        ' search for one will not find the other.
        target.Value = Convert.ToString(Container.DataItem("itc_fretype"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control53 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_itnmrp"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control53)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control53 building
    '''</summary>
    Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' FormatNumber rounds itn_mrp to the number of decimals read from hidrateround: Val gives
        ' 0 for an empty or non-numeric value, and CInt rounds a fractional count to the nearest
        ' even integer on a tie. With itn_mrp 1234.5 and hidrateround 2, this gives 1234.50 in a
        ' culture with a decimal point and no thousands separator, since grouping is
        ' TriState.False. hidrateround must already hold its value when the row binds, and CDbl
        ' fails on a DBNull itn_mrp.
        target.Value = FormatNumber(CDbl(Container.DataItem("itn_mrp")), CInt(Val(hidrateround.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False)
    End Sub

    '''<summary>
    '''__BuildControl__control54 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_orgmrp"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control54)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control54 building
    '''</summary>
    Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hdn_orgmrp formats itn_originalmrp with the same hidrateround decimals and no grouping
        ' as hdn_itnmrp, so the two prices come out in the same text form; a DBNull here also
        ' makes CDbl fail.
        target.Value = FormatNumber(CDbl(Container.DataItem("itn_originalmrp")), CInt(Val(hidrateround.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False)
    End Sub

    '''<summary>
    '''__BuildControl__control55 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hid_itnpack"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control55)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control55 building
    '''</summary>
    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hid_itnpack gets itn_pack as plain text, with none of the rounding applied to the two
        ' MRP fields.
        target.Value = Convert.ToString(Container.DataItem("itn_pack"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control56 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hid_incslno"

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;")

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control56)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control56 building
    '''</summary>
    Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hid_incslno takes INC_SLNO; it is the last hidden input before the literal that closes
        ' the description cell.
        target.Value = Convert.ToString(Container.DataItem("INC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control57 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As System.Web.UI.DataBoundLiteralControl
        ' Three static and two data-bound strings: static 0 closes the description cell and opens
        ' a 10% cell up to data-slno, value 0 fills that attribute, static 1 closes the tag, value
        ' 1 is the cell's text, and static 2 leaves the td open for hidDate.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        __ctrl.TemplateControl = Me

        __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 10%;"" class=""highlightTR2"" data-slno='")
        __ctrl.SetStaticString(1, "'>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(2, vbCrLf & "                                    ")

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control57)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control57 building
    '''</summary>
    Public Sub __DataBind__control57(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Value 0 is the row position counting from 1, as in the description cell, so both cells
        ' of a row share one data-slno; value 1 is or_Date through Convert.ToString, which for a
        ' DateTime gives the culture's general pattern including the time of day.
        __ctrl.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        __ctrl.SetDataBoundString(1, Convert.ToString(Container.DataItem("or_Date"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control58 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hidDate"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control58)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control58 building
    '''</summary>
    Public Sub __DataBinding__control58(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' hidDate gets or_Date through the same conversion as the visible cell, so the posted
        ' value and the shown text are the same string.
        target.Value = Convert.ToString(Container.DataItem("or_Date"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control59 building
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As System.Web.UI.DataBoundLiteralControl
        ' Same layout of three static strings and two values as the date cell, but the new td is
        ' right-aligned and 8% wide; static 0 first closes the date cell that hidDate sat in, and
        ' the values set by __DataBind__control59 fill data-slno and the cell.
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        __ctrl.TemplateControl = Me

        __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: right; width: 8%;"" class=""highlightTR2"" data-slno='")
        __ctrl.SetStaticString(1, "'>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(2, vbCrLf & "                                    ")

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control59)

        Return __ctrl
    End Function

End Class
End Namespace
