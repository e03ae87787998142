Option Strict On
Option Explicit On

Namespace ASP
Partial Public Class pharmacystore_purchaseordermarking_aspx
    Inherits Global.PharmacyStore_PurchaseOrderMarking

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As Global.System.Web.UI.HtmlControls.HtmlForm
        Dim form As Global.System.Web.UI.HtmlControls.HtmlForm = New Global.System.Web.UI.HtmlControls.HtmlForm()
        form1 = form
        form.ID = "form1"
        CType(form, Global.System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        Dim scriptManager As Global.System.Web.UI.ScriptManager
        Dim cancelRemarks As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim hidden As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim updateProgress As Global.System.Web.UI.UpdateProgress
        Dim updatePanel As Global.System.Web.UI.UpdatePanel
        Dim closeButton, updateButton As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim saveNewButton As Global.System.Web.UI.WebControls.Button
        Dim termsButton As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim refreshButton As Global.System.Web.UI.WebControls.Button
        Dim cancelTextLabel As Global.System.Web.UI.WebControls.Label
        Dim parser As Global.System.Web.UI.IParserAccessor = form
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    "))
        scriptManager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <div id=""div1"" class=""divLoadStatus"" style=""display: none; top: 40px"">" & vbCrLf & "        Refreshing....</div>" & vbCrLf & "    "))
        updateProgress = __BuildControlupdateProgress1()
        parser.AddParsedSubObject(updateProgress)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <div id=""SummaryDiv"">" & vbCrLf & "        <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "        </div>" & vbCrLf & "        " & vbCrLf & "        "))
        updatePanel = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(updatePanel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    <div class=""bottombar LGBorder"" align=""center"" style=""position: fixed; bottom: -4px;" & vbCrLf & "        right: 0; left: 0; padding: 10px;"">" & vbCrLf & "        " & vbCrLf & "        "))
        closeButton = __BuildControlcmdClose()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        updateButton = __BuildControlbtnUpdate()
        parser.AddParsedSubObject(updateButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        " & vbCrLf & "        "))
        saveNewButton = __BuildControlcmdSavenew()
        parser.AddParsedSubObject(saveNewButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        termsButton = __BuildControlbtnTc()
        parser.AddParsedSubObject(termsButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        refreshButton = __BuildControlbtnRefresh()
        parser.AddParsedSubObject(refreshButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42082, 575, True))
        cancelTextLabel = __BuildControllblCanctext()
        parser.AddParsedSubObject(cancelTextLabel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        cancelRemarks = __BuildControltxtCancelRemarks()
        parser.AddParsedSubObject(cancelRemarks)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        hidden = __BuildControlHidden1()
        parser.AddParsedSubObject(hidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
        Return form
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_purchaseordermarking_aspx)
        InitializeCulture()
        __ctrl.EnableEventValidation = False
        Dim head As Global.System.Web.UI.HtmlControls.HtmlHead
        Dim form As Global.System.Web.UI.HtmlControls.HtmlForm
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = __BuildControlHead1()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42657, 514, True))
        form = __BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <div id=""txtSupTermsConditions"">" & vbCrLf & "        <textarea id=""txtarConditions"" style=""display: none; width: 98%; height: 97%;"" readonly></textarea></div>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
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
