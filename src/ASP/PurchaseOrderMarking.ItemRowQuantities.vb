' Builds the cells of one row in a Repeater item template: stock quantity columns, editable manual
' and free quantities, an editable rate, a selection checkbox, a hidden view-last-purchases image
' and hidden edit-state fields. Each column pairs a DataBoundLiteralControl with a server input.
' The literal carries the raw HTML and opens a td, the input renders inside that cell, and the
' next literal's leading </td> closes it, so the build order decides the markup. At data binding
' each handler reaches the RepeaterItem through BindingContainer, writes the one-based row number
' into data-slno attributes and formats quantities with the decimal count from
' hidHospitalRateRound, or from hidrateround for the rate.
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Web.Configuration
Imports System.Web.Script.Serialization


Namespace ASP
Partial Public Class pharmacystore_purchaseordermarking_aspx

    Inherits Global.PharmacyStore_PurchaseOrderMarking

#Region "Databinding Handlers"

    ''' <summary>
    ''' Fills the two data-bound slots of a literal whose builder sits outside this file. A
    ''' DataBoundLiteralControl renders its static and bound strings in turn (static 0, bound 0,
    ''' static 1, bound 1, and so on), so slot 0 lands inside the cell's data-slno quote and slot 1
    ''' becomes the visible cell text.
    ''' </summary>
    Public Sub __DataBind__control59(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex is zero-based, so the first row gets "1". Every cell in the row carries the
        ' same number, which gives client script a way to group a row's cells.
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        ' The column value must convert to Double because of CDbl. Val reads only the leading
        ' numeric part of the hidden field, so an empty field gives 0 and a whole number with no
        ' decimals. CInt then rounds: "2.5" gives 2 under banker's rounding. With TriState.False
        ' for GroupDigits no thousands separator is added, so 1234.567 with "2" becomes "1234.57".
        target.SetDataBoundString(1, FormatNumber(CDbl(Container.DataItem("ORN_PHQOH")), CInt(Val(hidHospitalRateRound.Value)), , , TriState.False))
    End Sub

    ''' <summary>
    ''' Hidden input that sits in the same cell as the formatted ORN_PHQOH text. Inside a
    ''' RepeaterItem, a naming container, the fixed ID hidPHQOH still gets a distinct client id on
    ''' each row.
    ''' </summary>
    Private Function __BuildControl__control60() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim control60 As New System.Web.UI.HtmlControls.HtmlInputHidden

        control60.TemplateControl = Me
        CType(control60, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        control60.ID = "hidPHQOH"
        ' Without this handler the hidden value would stay empty, because binding is the only
        ' place it is set.
        AddHandler control60.DataBinding, AddressOf Me.__DataBinding__control60
        Return control60
    End Function

    ''' <summary>
    ''' Stores the column through Convert.ToString with no rounding, so the hidden field keeps full
    ''' precision while the cell shows the rounded figure. The current culture decides the decimal
    ''' separator: 12.5 renders as "12,5" under a comma culture. A DBNull column gives an empty
    ''' string here.
    ''' </summary>
    Public Sub __DataBinding__control60(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("ORN_PHQOH"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Literal for the ORN_QOH cell. The constructor arguments (3, 2) give three static strings and
    ''' two bound slots, to match the SetStaticString indexes 0 to 2 and the SetDataBoundString
    ''' indexes 0 and 1 used in its handler.
    ''' </summary>
    Private Function __BuildControl__control61() As System.Web.UI.DataBoundLiteralControl
        Dim control61 As New System.Web.UI.DataBoundLiteralControl(3, 2)

        control61.TemplateControl = Me
        ' Closes the previous cell, whose hidden input has already rendered, and opens a
        ' right-aligned cell 8% wide. The text ends inside the data-slno quote so that bound slot
        ' 0 can fill it.
        control61.SetStaticString(0, ControlChars.NewLine + "                                " + _
                "</td>" + ControlChars.NewLine + "                                <td style=""t" + _
                "ext-align: right; width: 8%;"" class=""highlightTR2"" data-slno='")
        ' Closes the data-slno attribute and the tag. Bound slot 1, the formatted quantity,
        ' follows as the cell text.
        control61.SetStaticString(1, "'>" + ControlChars.NewLine + "                                    ")
        ' Trailing whitespace only. The cell is left open so that hidQOH, built next, renders
        ' inside it.
        control61.SetStaticString(2, ControlChars.NewLine + "                                    ")
        AddHandler control61.DataBinding, AddressOf Me.__DataBind__control61
        Return control61
    End Function

    ''' <summary>
    ''' Same pattern as the ORN_PHQOH cell: row number into data-slno, then ORN_QOH rounded to the
    ''' hospital rate decimals as the visible text.
    ''' </summary>
    Public Sub __DataBind__control61(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, FormatNumber(CDbl(Container.DataItem("ORN_QOH")), CInt(Val(hidHospitalRateRound.Value)), , , TriState.False))
    End Sub

    ''' <summary>
    ''' Hidden copy of ORN_QOH for the row, placed in the cell the previous literal opened.
    ''' </summary>
    Private Function __BuildControl__control62() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim control62 As New System.Web.UI.HtmlControls.HtmlInputHidden

        control62.TemplateControl = Me
        CType(control62, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        control62.ID = "hidQOH"
        AddHandler control62.DataBinding, AddressOf Me.__DataBinding__control62
        Return control62
    End Function

    Public Sub __DataBinding__control62(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Unrounded column text, formatted in the current culture, as in the other hidden quantity
        ' fields.
        target.Value = System.Convert.ToString(Container.DataItem("ORN_QOH"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Literal for the ORN_REORDER cell, built with the same static HTML and slot layout as the
    ''' ORN_QOH cell.
    ''' </summary>
    Private Function __BuildControl__control63() As System.Web.UI.DataBoundLiteralControl
        Dim control63 As New System.Web.UI.DataBoundLiteralControl(3, 2)

        control63.TemplateControl = Me
        control63.SetStaticString(0, ControlChars.NewLine + "                                " + _
                "</td>" + ControlChars.NewLine + "                                <td style=""t" + _
                "ext-align: right; width: 8%;"" class=""highlightTR2"" data-slno='")
        control63.SetStaticString(1, "'>" + ControlChars.NewLine + "                                    ")
        control63.SetStaticString(2, ControlChars.NewLine + "                                    ")
        AddHandler control63.DataBinding, AddressOf Me.__DataBind__control63
        Return control63
    End Function

    Public Sub __DataBind__control63(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        ' The reorder level uses the same rounding source, hidHospitalRateRound, as the two stock
        ' quantities before it.
        target.SetDataBoundString(1, FormatNumber(CDbl(Container.DataItem("ORN_REORDER")), CInt(Val(hidHospitalRateRound.Value)), , , TriState.False))
    End Sub

    ''' <summary>
    ''' Hidden copy of ORN_REORDER, rendered inside the reorder cell.
    ''' </summary>
    Private Function __BuildControl__control64() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim control64 As New System.Web.UI.HtmlControls.HtmlInputHidden

        control64.TemplateControl = Me
        CType(control64, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        control64.ID = "hidREORDER"
        AddHandler control64.DataBinding, AddressOf Me.__DataBinding__control64
        Return control64
    End Function

    Public Sub __DataBinding__control64(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Raw ORN_REORDER text, not rounded.
        target.Value = System.Convert.ToString(Container.DataItem("ORN_REORDER"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Opens the manual-quantity cell. The (2, 1) shape has a single bound slot, the row number,
    ''' because the cell's content is the text input built next and not literal text.
    ''' </summary>
    Private Function __BuildControl__control65() As System.Web.UI.DataBoundLiteralControl
        Dim control65 As New System.Web.UI.DataBoundLiteralControl(2, 1)

        control65.TemplateControl = Me
        control65.SetStaticString(0, ControlChars.NewLine + "                                " + _
                "</td>" + ControlChars.NewLine + "                                <td style=""t" + _
                "ext-align: right; width: 10%;"" class="""" data-slno='")
        control65.SetStaticString(1, "'>" + ControlChars.NewLine + "                                    ")
        AddHandler control65.DataBinding, AddressOf Me.__DataBind__control65
        Return control65
    End Function

    ''' <summary>
    ''' Fills only the data-slno row number. The manual quantity itself is bound on the input.
    ''' </summary>
    Public Sub __DataBind__control65(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Editable manual-quantity box, rendered inside the cell opened just before it.
    ''' </summary>
    Private Function __BuildControl__control66() As System.Web.UI.HtmlControls.HtmlInputText
        Dim control66 As New System.Web.UI.HtmlControls.HtmlInputText

        control66.TemplateControl = Me
        CType(control66, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        control66.ID = "txtmanual"
        CType(control66, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right; width: 6.1em;")
        ' Limits typing to 11 characters in the browser. The limit comes from the rendered
        ' maxlength attribute.
        control66.MaxLength = 11
        ' numOnly is page script. Returning its result from onkeypress lets a false return cancel
        ' the keystroke.
        CType(control66, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        AddHandler control66.DataBinding, AddressOf Me.__DataBinding__control66
        Return control66
    End Function

    ''' <summary>
    ''' Pre-fills the box with ORN_MANUAL rounded to the hospital rate decimals and without group
    ''' separators, so the value stays a plain number for the numeric-only input.
    ''' </summary>
    Public Sub __DataBinding__control66(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = FormatNumber(CDbl(Container.DataItem("ORN_MANUAL")), CInt(Val(hidHospitalRateRound.Value)), , , TriState.False)
    End Sub

    ''' <summary>
    ''' Hidden field next to txtmanual that holds the bound manual quantity. Comparing it with the
    ''' text box shows whether the user edited the row.
    ''' </summary>
    Private Function __BuildControl__control67() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim control67 As New System.Web.UI.HtmlControls.HtmlInputHidden

        control67.TemplateControl = Me
        CType(control67, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        control67.ID = "hidmanual"
        AddHandler control67.DataBinding, AddressOf Me.__DataBinding__control67
        Return control67
    End Function

    Public Sub __DataBinding__control67(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Unrounded ORN_MANUAL, so it can differ from the rounded box text even when the user has
        ' not typed anything.
        target.Value = System.Convert.ToString(Container.DataItem("ORN_MANUAL"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Opens the free-quantity cell, with the same single row-number slot as the manual cell.
    ''' </summary>
    Private Function __BuildControl__control68() As System.Web.UI.DataBoundLiteralControl
        Dim control68 As New System.Web.UI.DataBoundLiteralControl(2, 1)

        control68.TemplateControl = Me
        control68.SetStaticString(0, ControlChars.NewLine + "                                " + _
                "</td>" + ControlChars.NewLine + "                                <td style=""t" + _
                "ext-align: right; width: 10%;"" class="""" data-slno='")
        control68.SetStaticString(1, "'>" + ControlChars.NewLine + "                                    ")
        AddHandler control68.DataBinding, AddressOf Me.__DataBind__control68
        Return control68
    End Function

    ''' <summary>
    ''' Writes only the row number. The free quantity is bound on txtFree.
    ''' </summary>
    Public Sub __DataBind__control68(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Editable free-quantity box, set up like txtmanual: right-aligned, numeric keystrokes only.
    ''' </summary>
    Private Function __BuildControl__control69() As System.Web.UI.HtmlControls.HtmlInputText
        Dim control69 As New System.Web.UI.HtmlControls.HtmlInputText

        control69.TemplateControl = Me
        CType(control69, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        control69.ID = "txtFree"
        CType(control69, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right; width: 6.1em;")
        ' Same 11-character limit as the manual quantity.
        control69.MaxLength = 11
        CType(control69, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        AddHandler control69.DataBinding, AddressOf Me.__DataBinding__control69
        Return control69
    End Function

    Public Sub __DataBinding__control69(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ORN_FREE shown with the hospital rate decimal count, for example 3 with "2" gives
        ' "3.00".
        target.Value = FormatNumber(CDbl(Container.DataItem("ORN_FREE")), CInt(Val(hidHospitalRateRound.Value)), , , TriState.False)
    End Sub

    ''' <summary>
    ''' Hidden companion of txtFree that holds the bound free quantity.
    ''' </summary>
    Private Function __BuildControl__control70() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim control70 As New System.Web.UI.HtmlControls.HtmlInputHidden

        control70.TemplateControl = Me
        CType(control70, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        control70.ID = "hidfree"
        AddHandler control70.DataBinding, AddressOf Me.__DataBinding__control70
        Return control70
    End Function

    Public Sub __DataBinding__control70(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Unrounded ORN_FREE, formatted in the current culture.
        target.Value = System.Convert.ToString(Container.DataItem("ORN_FREE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Opens the rate cell, 10% wide, with the row number as its only bound value.
    ''' </summary>
    Private Function __BuildControl__control71() As System.Web.UI.DataBoundLiteralControl
        Dim control71 As New System.Web.UI.DataBoundLiteralControl(2, 1)

        control71.TemplateControl = Me
        control71.SetStaticString(0, ControlChars.NewLine + "                                " + _
                "</td>" + ControlChars.NewLine + "                                <td style=""t" + _
                "ext-align: right; width: 10%;"" class="""" data-slno='")
        control71.SetStaticString(1, "'>" + ControlChars.NewLine + "                                    ")
        AddHandler control71.DataBinding, AddressOf Me.__DataBind__control71
        Return control71
    End Function

    ''' <summary>
    ''' Writes the row number into the rate cell's data-slno.
    ''' </summary>
    Public Sub __DataBind__control71(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Editable rate box. It is wider than the quantity boxes, and its maxlength of 18 leaves room
    ''' for more digits and decimals.
    ''' </summary>
    Private Function __BuildControl__control72() As System.Web.UI.HtmlControls.HtmlInputText
        Dim control72 As New System.Web.UI.HtmlControls.HtmlInputText

        control72.TemplateControl = Me
        CType(control72, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        control72.ID = "txtrate"
        CType(control72, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right; width: 10em;")
        control72.MaxLength = 18
        CType(control72, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        AddHandler control72.DataBinding, AddressOf Me.__DataBinding__control72
        Return control72
    End Function

    Public Sub __DataBinding__control72(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' pdN_RATE is rounded with hidrateround, not hidHospitalRateRound, so rates and quantities
        ' can show different decimal counts. The same Val and CInt rules apply, so an empty
        ' hidrateround shows a whole number.
        target.Value = FormatNumber(CDbl(Container.DataItem("pdN_RATE")), CInt(Val(hidrateround.Value)), , , TriState.False)
    End Sub

    ''' <summary>
    ''' Hidden companion of txtrate that holds the bound rate for the row.
    ''' </summary>
    Private Function __BuildControl__control73() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim control73 As New System.Web.UI.HtmlControls.HtmlInputHidden

        control73.TemplateControl = Me
        CType(control73, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        control73.ID = "hidrate"
        AddHandler control73.DataBinding, AddressOf Me.__DataBinding__control73
        Return control73
    End Function

    Public Sub __DataBinding__control73(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Unlike the hidden quantity fields, this one stores the rounded, formatted rate, so it
        ' matches the text box's starting value exactly.
        target.Value = FormatNumber(CDbl(Container.DataItem("pdN_RATE")), CInt(Val(hidrateround.Value)), , , TriState.False)
    End Sub

    ''' <summary>
    ''' Opens the selection cell. The HTML puts data-slno first and class and style after it, so
    ''' bound slot 0 falls between them.
    ''' </summary>
    Private Function __BuildControl__control74() As System.Web.UI.DataBoundLiteralControl
        Dim control74 As New System.Web.UI.DataBoundLiteralControl(2, 1)

        control74.TemplateControl = Me
        control74.SetStaticString(0, ControlChars.NewLine + "                                " + _
                "</td>" + ControlChars.NewLine + "                                <td data-slno='" + _
                "")
        ' Closes the data-slno quote, then adds the highlight class and a style that spans two
        ' source lines. The chkSelect checkbox renders after it.
        control74.SetStaticString(1, "' class=""highlightTR2"" style=""width: 10%;" + ControlChars.NewLine + _
                "                                    padding-left: 1%;"">" + ControlChars.NewLine + _
                "                                    ")
        AddHandler control74.DataBinding, AddressOf Me.__DataBind__control74
        Return control74
    End Function

    ''' <summary>
    ''' Fills the selection cell's row number, its only bound value.
    ''' </summary>
    Public Sub __DataBind__control74(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Row selection checkbox. It has no DataBinding handler, so its checked state comes from
    ''' postback or control state and never from the data item.
    ''' </summary>
    Private Function __BuildControl__control75() As System.Web.UI.WebControls.CheckBox
        Dim control75 As New System.Web.UI.WebControls.CheckBox

        control75.TemplateControl = Me
        ' Applies the page theme's default skin for CheckBox, if one exists, before the attributes
        ' below are set.
        control75.ApplyStyleSheetSkin(Me)
        CType(control75, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "")
        control75.ID = "chkSelect"
        CType(control75, System.Web.UI.IAttributeAccessor).SetAttribute("class", "chkClass")
        Return control75
    End Function

    ''' <summary>
    ''' Literal with five static strings and four bound slots. It closes the selection cell, renders
    ''' the view-purchases cell with its image, and opens the edit cell.
    ''' </summary>
    Private Function __BuildControl__control76() As System.Web.UI.DataBoundLiteralControl
        Dim control76 As New System.Web.UI.DataBoundLiteralControl(5, 4)

        control76.TemplateControl = Me
        control76.SetStaticString(0, ControlChars.NewLine + "                                " + _
                "</td>" + ControlChars.NewLine + "                                <td style=""w" + _
                "idth: 1%; height: 20px;"" class=""highlightTR2"" data-slno='")
        control76.SetStaticString(1, "'>" + ControlChars.NewLine + "                                    <im" + _
                "g src=""../Img/ViewRecord.png"" alt="""" title=""View Last purchases"" id=""btnview1""" + _
                ControlChars.NewLine + "                                        style=""float: left; c" + _
                "ursor: default; display: none;"" data-itcode='")
        ' The medicine description goes, HTML-encoded, inside a single-quoted attribute, next to the
        ' item code, on the view-purchases image. The image renders with display: none, so it stays hidden
        ' until script shows it.
        control76.SetStaticString(2, "'" + ControlChars.NewLine + "                                        data-medicine='")
        ' Closes the image tag and its cell, then opens the edit cell with class tdedit. The text
        ' ends inside that cell's data-slno quote for bound slot 3.
        control76.SetStaticString(3, "'>" + ControlChars.NewLine + "                                </td>" + _
                ControlChars.NewLine + "                                <td class=""tdedit"" style=""width: " + _
                "1%; height: 20px;"" class=""highlightTR2"" data-slno='")
        ' Leaves the edit cell open for the hidEdit and hidRemove inputs that follow.
        control76.SetStaticString(4, "'>" + ControlChars.NewLine + "                                    ")
        AddHandler control76.DataBinding, AddressOf Me.__DataBind__control76
        Return control76
    End Function

    ''' <summary>
    ''' Fills the four slots in render order: slot 0 is the view cell's row number, slot 1 the item
    ''' code, slot 2 the description and slot 3 the edit cell's row number.
    ''' </summary>
    Public Sub __DataBind__control76(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        ' IT_CODE goes into data-itcode through a plain Convert.ToString call, which does not
        ' HTML-encode the value.
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("itc_desc"), System.Globalization.CultureInfo.CurrentCulture)))
        ' Same one-based row number as slot 0, repeated so the edit cell can be matched to its
        ' row.
        target.SetDataBoundString(3, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Hidden field in the edit cell that holds the row's EditMode value.
    ''' </summary>
    Private Function __BuildControl__control77() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim control77 As New System.Web.UI.HtmlControls.HtmlInputHidden

        control77.TemplateControl = Me
        CType(control77, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        control77.ID = "hidEdit"
        AddHandler control77.DataBinding, AddressOf Me.__DataBinding__control77
        Return control77
    End Function

    Public Sub __DataBinding__control77(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' EditMode is copied as text, or as an empty string when the column holds DBNull, so
        ' script or postback code can read the row's edit state from this field.
        target.Value = System.Convert.ToString(Container.DataItem("EditMode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Second hidden field in the edit cell, given the ID hidRemove.
    ''' </summary>
    Private Function __BuildControl__control78() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim control78 As New System.Web.UI.HtmlControls.HtmlInputHidden

        control78.TemplateControl = Me
        CType(control78, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        control78.ID = "hidRemove"
        ' Attaches a DataBinding handler, as the other hidden fields do. Its value comes from that
        ' handler.
        AddHandler control78.DataBinding, AddressOf Me.__DataBinding__control78
        Return control78
    End Function

#End Region


End Class

End Namespace
