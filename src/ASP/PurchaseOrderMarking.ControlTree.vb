Option Strict On
Option Explicit On

Namespace ASP
Partial Public Class pharmacystore_purchaseordermarking_aspx
    Inherits Global.PharmacyStore_PurchaseOrderMarking

    ''' <summary>
    ''' Builds the server-side form and every child it holds. Each AddParsedSubObject call appends,
    ''' so the order of calls here is the order of the rendered markup. The literal strings between
    ''' controls carry the wrapping divs and the whitespace.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As Global.System.Web.UI.HtmlControls.HtmlForm
        Dim form As Global.System.Web.UI.HtmlControls.HtmlForm = New Global.System.Web.UI.HtmlControls.HtmlForm()
        ' Stores the new form in the page's form1 field, so page code can reach it once the tree
        ' is built.
        form1 = form
        form.ID = "form1"
        ' Uses IAttributeAccessor, so autocomplete="off" is written onto the form tag as a plain
        ' attribute.
        CType(form, Global.System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        Dim parser As Global.System.Web.UI.IParserAccessor = form
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    "))
        parser.AddParsedSubObject(__BuildControlScriptManager1())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <div id=""div1"" class=""divLoadStatus"" style=""display: none; top: 40px"">" & vbCrLf & "        Refreshing....</div>" & vbCrLf & "    "))
        parser.AddParsedSubObject(__BuildControlupdateProgress1())
        ' Opens SummaryDiv, and the literal after UpdatePanel1 closes it. Moving either literal on
        ' its own would leave the div tags unbalanced.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <div id=""SummaryDiv"">" & vbCrLf & "        <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "        </div>" & vbCrLf & "        " & vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlUpdatePanel1())
        ' Closes SummaryDiv and opens the fixed bottom bar. Every button, the cancel-remarks label
        ' and box, and Hidden1 added from here on sit inside that bar.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    <div class=""bottombar LGBorder"" align=""center"" style=""position: fixed; bottom: -4px;" & vbCrLf & "        right: 0; left: 0; padding: 10px;"">" & vbCrLf & "        " & vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlcmdClose())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlbtnUpdate())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        " & vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlcmdSavenew())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlbtnTc())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlbtnRefresh())
        ' Inserts a slice of the shared string resource, picked by offset and length. The slice
        ' ends at 42082 + 575 = 42657, which is exactly where the slice in __BuildControlTree
        ' starts, so the two run on from each other.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42082, 575, True))
        parser.AddParsedSubObject(__BuildControllblCanctext())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControltxtCancelRemarks())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlHidden1())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
        Return form
    End Function

    ''' <summary>
    ''' Assembles the whole page in order: doctype and opening html, the head, a resource slice, the
    ''' form, then a textarea block and the closing tags, which lie outside the form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_purchaseordermarking_aspx)
        ' Runs InitializeCulture before any control is created, so the culture is already in place
        ' while the tree is built.
        InitializeCulture()
        __ctrl.EnableEventValidation = False
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        parser.AddParsedSubObject(__BuildControlHead1())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42657, 514, True))
        parser.AddParsedSubObject(__BuildControlform1())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <div id=""txtSupTermsConditions"">" & vbCrLf & "        <textarea id=""txtarConditions"" style=""display: none; width: 98%; height: 97%;"" readonly></textarea></div>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' The order matters here. The string resource pointer has to be set before __BuildControlTree,
    ''' because the resource-based literals built there read from it. File dependencies are
    ''' registered after the tree exists.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        ' Marks the request collections for validation, which then runs when they are first read,
        ' not at this call.
        Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1722530584
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
