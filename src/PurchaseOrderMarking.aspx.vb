Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Data

Partial Class PharmacyStore_PurchaseOrderMarking
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page-wide GenFunction used for client scripts and log entries. Page_Load, CheckParameter,
    ''' RptPurchase_ItemCommand, save and several button handlers declare a local variable with the
    ''' same name, and inside those methods the local hides this field.
    ''' </summary>
    Dim objGenFun As New GenFunction

    ''' <summary>
    ''' Runs on every request, but data is loaded only on the first request. On postbacks the
    ''' repeaters come back from their saved state, and the command and button handlers below
    ''' rebuild the row data from the hidden inputs inside each repeater item.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This is registered before the IsPostBack test, so the client-side SetDate call runs
        ' again after every round trip, not only on first load.
        objGenFun.RunScript(Me, "SetDate();", True)

        objGenFun.CheckSession()
        If Page.IsPostBack = False Then
            Try

                Dim purchase As New PharmacyStoreBLL


                Dim dt As DataTable
                ' The inventory settings for the hospital supply the decimal places that the page
                ' keeps in hidden fields.
                dt = purchase.GetInventorySettingsForHospital()
                ' Rows(0) needs the settings query to return at least one row. An empty table
                ' throws here, and the Catch below then skips every remaining first-load step.
                hidHospitalRateRound.Value = dt.Rows(0)("HON_DECIMAL")
                hidrateround.Value = dt.Rows(0)("HON_INVENTORYDECIMAL")
                ' The order of these calls matters. LoadRights must set hidQtyEdit before
                ' FillRepeaterpurchase binds RptPurchase, because RptPurchase_ItemDataBound reads
                ' hidQtyEdit for each row. FillRepeater must run before FillRepeaterpurchase
                ' because it fills hdnslno and hidsupplier, which FillRepeaterpurchase reads.
                LoadRights()
                CheckParameter()
                FillRepeater()
                FillRepeaterpurchase()

            Catch ex As Exception

                ' A failure during first load is only logged. No message reaches the user, and the
                ' lists that were not yet filled stay empty.
                Dim objGenFun As New GenFunction
                objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Copies this store counter's purchase-order parameters into hidden fields: the
    ''' bulk-generation flag, which cmdSavenew_ServerClick and save compare with "N", the item limit
    ''' that save enforces, and the validity days. A database null becomes an empty string. When no
    ''' row comes back, the three fields keep the values they already had.
    ''' </summary>
    Private Sub CheckParameter()
        Dim dt As New DataTable
        Dim PharmacyBLL As New PharmacyStoreBLL
        Dim StoreCounter As String = ""
        Dim objGenFun As New GenFunction
        Try
            ' Every lookup on this page is scoped by this session key. FillRepeater,
            ' FillRepeaterpurchase and save read the same key.
            StoreCounter = Session("StoreCounter")
            dt = PharmacyBLL.LoadParamforpurchaseordermarking(StoreCounter)
            If dt.Rows.Count > 0 Then
                ' A null flag becomes "", which is not "N". In that case cmdSavenew_ServerClick
                ' calls save directly, and after a successful save the page shows a message and
                ' reloads instead of opening the purchase-order step.
                hdn_bulkgen.Value = IIf(IsDBNull(dt.Rows(0)("PSC_PO_BULKGENERATION")), "", dt.Rows(0)("PSC_PO_BULKGENERATION"))
                ' A null or empty limit becomes "", and Val("") is 0. With a limit of 0, the limit
                ' check in save counts nothing, so the check never blocks.
                hdn_itemlimit.Value = IIf(IsDBNull(dt.Rows(0)("polimit")), "", dt.Rows(0)("polimit"))
                hdn_validdays.Value = IIf(IsDBNull(dt.Rows(0)("povaliditydays")), "", dt.Rows(0)("povaliditydays"))
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Binds rptList with the suppliers for the counter. The first returned row also sets
    ''' page-level defaults: su_code goes into hdnslno, which picks the supplier whose last
    ''' purchases FillRepeaterpurchase loads; suc_name goes into hidsupplier for headings;
    ''' pod_validupto goes into hdnvaliddate, which save compares with today and stamps on every
    ''' item.
    ''' </summary>
    Private Sub FillRepeater()
        Dim DtDetails As DataTable
        Dim BllCase As New PharmacyStoreBLL
        DtDetails = New DataTable
        Dim StoreCounter As String = ""
        Try
            StoreCounter = Session("StoreCounter") ' Session Parameter 
            DtDetails = BllCase.LoadSupplierDetailsforMarking(StoreCounter)

            If DtDetails.Rows.Count > 0 Then
                ' Only row 0 feeds these hidden fields, whichever supplier is listed first.
                hdnslno.Value = DtDetails.Rows(0)("su_code")
                hidsupplier.Value = DtDetails.Rows(0)("suc_name")
                rptList.DataSource = DtDetails
                rptList.DataBind()
                hdnvaliddate.Value = DtDetails.Rows(0)("pod_validupto")

            Else
                ' Binding Nothing clears rows left from an earlier bind. hdnslno, hidsupplier and
                ' hdnvaliddate are not reset in this branch and keep their previous values.
                rptList.DataSource = Nothing
                rptList.DataBind()
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Load Supplier Details.');")
        End Try
    End Sub
    ''' <summary>
    ''' Hides the footer's add image. The footer is taken to be the last child of RptPurchase, so
    ''' this needs RptPurchase bound with a footer template. FindControl runs on the first child
    ''' control of that footer item. AddRow calls this after rebinding, and enabletext makes the
    ''' image visible again.
    ''' </summary>
    Private Sub disabletext()
        Dim ctlFooter As Control = RptPurchase.Controls(RptPurchase.Controls.Count - 1).Controls(0)
        Dim imgAdd As Web.UI.WebControls.Image
        imgAdd = ctlFooter.FindControl("imgAdd")
        imgAdd.Visible = False
        ctlFooter = Nothing
    End Sub
    ''' <summary>
    ''' Counterpart of disabletext. EditRow calls it so the footer, loaded with the chosen row's
    ''' values, shows the add image and can be submitted back through AddRow.
    ''' </summary>
    Private Sub enabletext()
        Dim ctlFooter As Control = RptPurchase.Controls(RptPurchase.Controls.Count - 1).Controls(0)
        Dim imgAdd As Web.UI.WebControls.Image
        imgAdd = ctlFooter.FindControl("imgAdd")
        imgAdd.Visible = True
        ctlFooter = Nothing
    End Sub
    ''' <summary>
    ''' Loads the last purchases for the supplier in hdnslno and the session's counter. It then
    ''' appends the client-state columns that the item template and the command handlers use, and
    ''' numbers the rows. Example: three returned rows get SLno 1, 2 and 3, each with EditMode,
    ''' RemoveMode and SaveMode 0 and empty Remarks. Reloading from the database this way discards
    ''' any flags the user set since the last bind.
    ''' </summary>
    Private Sub FillRepeaterpurchase()
        Dim DtDetails As DataTable
        Dim BllCase As New PharmacyStoreBLL
        DtDetails = New DataTable
        Dim StoreCounter As String = ""
        Dim SupplierCode As String = ""
        Dim SlNoCount As Integer = 0
        Dim SlNo As Integer = 0
        Try
            StoreCounter = Session("StoreCounter") ' Session Parameter 
            ' hdnslno is set by FillRepeater on first load. When btndisp posts back, whatever
            ' value it holds at that moment is used.
            SupplierCode = Trim(hdnslno.Value)
            DtDetails = BllCase.LoadLastpurchases(SupplierCode, StoreCounter)

            If DtDetails.Rows.Count > 0 Then
                'Added Columns 
                DtDetails.Columns.Add("SLno")
                DtDetails.Columns.Add("EditMode")
                DtDetails.Columns.Add("RemoveMode")
                DtDetails.Columns.Add("Remarks")
                DtDetails.Columns.Add("SaveMode")

                For SlNoCount = 0 To DtDetails.Rows.Count - 1
                    SlNo = SlNo + 1
                    ' "slno" finds the column added as "SLno" because DataTable column lookup by
                    ' name ignores case when no other column differs only by case.
                    DtDetails.Rows(SlNoCount)("slno") = SlNo
                    DtDetails.Rows(SlNoCount)("EditMode") = 0
                    DtDetails.Rows(SlNoCount)("RemoveMode") = 0
                    DtDetails.Rows(SlNoCount)("Remarks") = ""
                    DtDetails.Rows(SlNoCount)("SaveMode") = 0

                Next SlNoCount

                RptPurchase.DataSource = DtDetails
                RptPurchase.DataBind()
            Else
                RptPurchase.DataSource = Nothing
                RptPurchase.DataBind()
            End If
            ' The heading is set in both branches. The supplier name is HTML-encoded because it is
            ' written into markup.
            divpurchasemain.InnerHtml = "Last Purchase of supplier(" & HttpUtility.HtmlEncode(hidsupplier.Value) & ")"
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Load Purchase Details.');")
        End Try
    End Sub

    ''' <summary>
    ''' Registers a script block for the current request. With addScriptTag set, the script is
    ''' wrapped in a jQuery document-ready handler so it runs after the page elements exist. The key
    ''' combines the time to the second with Rnd's next value. A block registered again under a key
    ''' already used for this page type is ignored, so the random part keeps two messages from the
    ''' same second from dropping one of them. The final True makes the manager add the script tags.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " + Script + "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub
    ''' <summary>
    ''' Handles the row commands of RptPurchase. Each command rebuilds a DataTable from the hidden
    ''' inputs in every posted item, because the grid is not re-queried on postback. It then changes
    ''' that table and rebinds it, so the next postback can read the new state the same way. AddRow
    ''' writes the footer into a new or edited row, DeleteRow flags a row as removed, and EditRow
    ''' copies a row into the footer.
    ''' </summary>
    Protected Sub RptPurchase_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptPurchase.ItemCommand
        Try
            Dim dt As New System.Data.DataTable
            Dim drow As DataRow
            Dim SlNo As Integer = 0
            Dim i As Integer
            Dim J As Integer
            Dim BLLLaundry As LaundryBLL
            Dim L As Integer
            Dim genFun As New GenFunction
            'ADDING COLOMNS
            dt.Columns.Add("SLno")
            dt.Columns.Add("mcc_alias")
            dt.Columns.Add("itc_desc")
            dt.Columns.Add("or_Date")
            dt.Columns.Add("ORN_PHQOH")
            dt.Columns.Add("ORN_QOH")
            dt.Columns.Add("ORN_REORDER")
            dt.Columns.Add("ORN_MANUAL")
            dt.Columns.Add("ORN_FREE")
            dt.Columns.Add("pdN_RATE")
            dt.Columns.Add("SU_CODE")
            dt.Columns.Add("INC_SLNO")
            dt.Columns.Add("IT_CODE") 'txthid_itcode
            dt.Columns.Add("ST_CODE") 'txthid_stcode
            dt.Columns.Add("ITN_SLNO") 'txthid_itnslno
            dt.Columns.Add("IN_NO") 'txthid_hidinno
            dt.Columns.Add("qu_no")
            dt.Columns.Add("TX_CODE")
            dt.Columns.Add("itn_strip")
            dt.Columns.Add("itc_purtype")
            dt.Columns.Add("itc_fretype")
            dt.Columns.Add("itn_mrp")
            dt.Columns.Add("itn_originalmrp")
            dt.Columns.Add("itn_pack")

            dt.Columns.Add("EditMode")
            dt.Columns.Add("RemoveMode")
            dt.Columns.Add("Remarks")
            dt.Columns.Add("SaveMode")

            ' Cleared at the start of every command. It is set to "Y" only when AddRow reaches its
            ' rebind.
            Me.ViewState("Added") = ""
            Select Case e.CommandName
                Case "AddRow"
                    Dim rptInnerData As System.Web.UI.WebControls.Repeater = RptPurchase
                    dt.Clear()

                    ' Every posted item is copied, including rows already flagged for removal, so
                    ' their flags and remarks survive the rebind. SLno is renumbered 1 to n in
                    ' item order. Because removed rows stay in the table, the numbers of the
                    ' visible rows do not shift.
                    For i = 0 To RptPurchase.Items.Count - 1
                        drow = dt.NewRow
                        SlNo = SlNo + 1

                        'Adding Slno
                        drow("SLno") = SlNo

                        'Getting Values Of Original Items
                        drow("mcc_alias") = CType(rptInnerData.Items(i).FindControl("hidCategory"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itc_desc") = CType(rptInnerData.Items(i).FindControl("hidMedicine"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("SU_CODE") = CType(rptInnerData.Items(i).FindControl("hidItemCode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("or_Date") = CType(rptInnerData.Items(i).FindControl("hidDate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ORN_PHQOH") = CType(rptInnerData.Items(i).FindControl("hidPHQOH"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ORN_QOH") = CType(rptInnerData.Items(i).FindControl("hidQOH"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ORN_REORDER") = CType(rptInnerData.Items(i).FindControl("hidREORDER"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ORN_MANUAL") = CType(rptInnerData.Items(i).FindControl("hidmanual"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ORN_FREE") = CType(rptInnerData.Items(i).FindControl("hidfree"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("pdN_RATE") = CType(rptInnerData.Items(i).FindControl("hidrate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("INC_SLNO") = CType(rptInnerData.Items(i).FindControl("hid_incslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("IT_CODE") = CType(rptInnerData.Items(i).FindControl("hiditcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ST_CODE") = CType(rptInnerData.Items(i).FindControl("hidstcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("IN_NO") = CType(rptInnerData.Items(i).FindControl("hidinno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ITN_SLNO") = CType(rptInnerData.Items(i).FindControl("hid_itnslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("qu_no") = CType(rptInnerData.Items(i).FindControl("hdn_quno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("TX_CODE") = CType(rptInnerData.Items(i).FindControl("hdn_txcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itn_strip") = CType(rptInnerData.Items(i).FindControl("hdn_pdnstrip"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itc_purtype") = CType(rptInnerData.Items(i).FindControl("hdn_purtype"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itc_fretype") = CType(rptInnerData.Items(i).FindControl("hdn_freetype"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itn_mrp") = CType(rptInnerData.Items(i).FindControl("hdn_itnmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itn_originalmrp") = CType(rptInnerData.Items(i).FindControl("hdn_orgmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itn_pack") = CType(rptInnerData.Items(i).FindControl("hid_itnpack"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("EditMode") = CType(rptInnerData.Items(i).FindControl("hidEdit"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("RemoveMode") = CType(rptInnerData.Items(i).FindControl("hidRemove"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("Remarks") = CType(rptInnerData.Items(i).FindControl("hidCanRemarks"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("SaveMode") = CType(rptInnerData.Items(i).FindControl("hidSaved"), Web.UI.HtmlControls.HtmlInputHidden).Value

                        dt.Rows.Add(drow)

                    Next
                    rptInnerData = Nothing

                    'Getting Values from Footer
                    'Declare the Footer Control
                    Dim ctlFooter As Control
                    ctlFooter = RptPurchase.Controls(RptPurchase.Controls.Count - 1).Controls(0)

                    ' Chooses the target row for the footer values. If hidFootItemSlno matches an
                    ' existing SLno and hdnMode is "E" (set by EditRow), that row is edited in
                    ' place and hdnMode is cleared. Otherwise, if the footer's item code is not
                    ' yet in the SU_CODE column, a new row is created. An item code that is
                    ' already present ends the command without rebinding. Example: with three rows
                    ' and a new code, the new row gets SLno 4.
                    If Not (dt.Select("SLno='" & CType(ctlFooter.FindControl("hidFootItemSlno"), Web.UI.HtmlControls.HtmlInputHidden).Value & "'").Count = 0) And hdnMode.Value = "E" Then
                        hdnMode.Value = ""
                        drow = dt.Select("SLno='" & CType(ctlFooter.FindControl("hidFootItemSlno"), Web.UI.HtmlControls.HtmlInputHidden).Value & "'").FirstOrDefault
                        ' Marks the edited row with EditMode 1 so that the update path sends it as
                        ' an edit.
                        drow("EditMode") = 1


                    ElseIf (dt.Select("SU_CODE='" & CType(ctlFooter.FindControl("txtITEMhideList"), Web.UI.HtmlControls.HtmlInputHidden).Value & "'").Count = 0) Then
                        ' The new row is created detached, with zeroed flags. It enters the table
                        ' only through the check near the end of this case.
                        drow = dt.NewRow
                        SlNo = SlNo + 1
                        drow("SlNo") = SlNo
                        drow("EditMode") = 0
                        drow("RemoveMode") = 0
                        drow("Remarks") = ""
                        drow("SaveMode") = 0
                    Else
                        Exit Sub
                    End If

                    'Getting Values Of Original Items
                    drow("mcc_alias") = CType(ctlFooter.FindControl("txtmcc_alias"), Web.UI.WebControls.TextBox).Text
                    drow("itc_desc") = CType(ctlFooter.FindControl("txtitc_desc"), Web.UI.WebControls.TextBox).Text
                    drow("SU_CODE") = CType(ctlFooter.FindControl("txtITEMhideList"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("or_Date") = CType(ctlFooter.FindControl("txtor_Date"), Web.UI.WebControls.TextBox).Text
                    drow("ORN_PHQOH") = CType(ctlFooter.FindControl("txtORN_PHQOH"), Web.UI.WebControls.TextBox).Text
                    drow("ORN_QOH") = CType(ctlFooter.FindControl("txtORN_QOH"), Web.UI.WebControls.TextBox).Text
                    drow("ORN_REORDER") = CType(ctlFooter.FindControl("txtORN_REORDER"), Web.UI.WebControls.TextBox).Text
                    drow("ORN_MANUAL") = CType(ctlFooter.FindControl("txtORN_MANUAL"), Web.UI.WebControls.TextBox).Text
                    drow("ORN_FREE") = CType(ctlFooter.FindControl("txtORN_FREE"), Web.UI.WebControls.TextBox).Text
                    drow("pdN_RATE") = CType(ctlFooter.FindControl("txtpdN_RATE"), Web.UI.WebControls.TextBox).Text
                    drow("INC_SLNO") = CType(ctlFooter.FindControl("txthid_incslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("ITN_SLNO") = CType(ctlFooter.FindControl("txthid_itnslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("IT_CODE") = CType(ctlFooter.FindControl("txthid_itcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("ST_CODE") = CType(ctlFooter.FindControl("txthid_stcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("IN_NO") = CType(ctlFooter.FindControl("txthid_hidinno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("qu_no") = CType(ctlFooter.FindControl("txthid_quno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("TX_CODE") = CType(ctlFooter.FindControl("txthid_txcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("itn_strip") = CType(ctlFooter.FindControl("txthid_pdnstrip"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("itc_purtype") = CType(ctlFooter.FindControl("txthid_purtype"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("itc_fretype") = CType(ctlFooter.FindControl("txthid_freetype"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("itn_mrp") = CType(ctlFooter.FindControl("txthid_itnmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("itn_pack") = CType(ctlFooter.FindControl("txthid_itnpack"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    drow("itn_originalmrp") = CType(ctlFooter.FindControl("txthid_orgmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value

                    'Check Whether Already Added 
                    If dt.Select("SU_CODE='" & CType(ctlFooter.FindControl("txtITEMhideList"), Web.UI.HtmlControls.HtmlInputHidden).Value & "'").Count = 0 Then
                        dt.Rows.Add(drow)
                    End If


                    dt.AcceptChanges()
                    ' Rebinding recreates the items and the footer from the table. The hidden
                    ' inputs then carry the updated values into the next postback.
                    RptPurchase.DataSource = dt
                    RptPurchase.DataBind()
                    Me.ViewState("Added") = "Y"
                    ' Called after DataBind because binding recreates the footer, which would
                    ' otherwise bring the add image back to its template state.
                    disabletext()
                    ctlFooter = Nothing

                ' Builds the same table, but flags the chosen row instead of dropping it. The row
                ' stays in the table so that btnUpdate_ServerClick can later send it with its
                ' delete flag.
                Case "DeleteRow"
                    Dim rptInnerData As System.Web.UI.WebControls.Repeater = RptPurchase
                    dt.Clear()
                    For J = 0 To RptPurchase.Items.Count - 1
                        drow = dt.NewRow
                        SlNo = SlNo + 1

                        'Adding Slno
                        drow("SLno") = SlNo

                        'Getting Values Of Original Items
                        drow("mcc_alias") = CType(rptInnerData.Items(J).FindControl("hidCategory"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itc_desc") = CType(rptInnerData.Items(J).FindControl("hidMedicine"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("SU_CODE") = CType(rptInnerData.Items(J).FindControl("hidItemCode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("or_Date") = CType(rptInnerData.Items(J).FindControl("hidDate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ORN_PHQOH") = CType(rptInnerData.Items(J).FindControl("hidPHQOH"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ORN_QOH") = CType(rptInnerData.Items(J).FindControl("hidQOH"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ORN_REORDER") = CType(rptInnerData.Items(J).FindControl("hidREORDER"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ORN_MANUAL") = CType(rptInnerData.Items(J).FindControl("hidmanual"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ORN_FREE") = CType(rptInnerData.Items(J).FindControl("hidfree"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("pdN_RATE") = CType(rptInnerData.Items(J).FindControl("hidrate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("INC_SLNO") = CType(rptInnerData.Items(J).FindControl("hid_incslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("IT_CODE") = CType(rptInnerData.Items(J).FindControl("hiditcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("ST_CODE") = CType(rptInnerData.Items(J).FindControl("hidstcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("IN_NO") = CType(rptInnerData.Items(J).FindControl("hidinno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("qu_no") = CType(rptInnerData.Items(J).FindControl("hdn_quno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("TX_CODE") = CType(rptInnerData.Items(J).FindControl("hdn_txcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itn_strip") = CType(rptInnerData.Items(J).FindControl("hdn_pdnstrip"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itc_purtype") = CType(rptInnerData.Items(J).FindControl("hdn_purtype"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itc_fretype") = CType(rptInnerData.Items(J).FindControl("hdn_freetype"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itn_mrp") = CType(rptInnerData.Items(J).FindControl("hdn_itnmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itn_originalmrp") = CType(rptInnerData.Items(J).FindControl("hdn_orgmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value

                        drow("ITN_SLNO") = CType(rptInnerData.Items(J).FindControl("hid_itnslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("itn_pack") = CType(rptInnerData.Items(J).FindControl("hid_itnpack"), Web.UI.HtmlControls.HtmlInputHidden).Value

                        drow("RemoveMode") = CType(rptInnerData.Items(J).FindControl("hidRemove"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("Remarks") = CType(rptInnerData.Items(J).FindControl("hidCanRemarks"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("EditMode") = CType(rptInnerData.Items(J).FindControl("hidEdit"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        drow("SaveMode") = CType(rptInnerData.Items(J).FindControl("hidSaved"), Web.UI.HtmlControls.HtmlInputHidden).Value

                        ' Resets hidSaved on the posted controls. The table row already holds the
                        ' earlier value, and the rebind below replaces these controls.
                        CType(rptInnerData.Items(J).FindControl("hidSaved"), Web.UI.HtmlControls.HtmlInputHidden).Value = 0

                        ' CommandArgument is compared with the row's hidSLno. The match gets
                        ' RemoveMode 1 and EditMode 0, so a removed row is not also sent as
                        ' edited, and RptPurchase_ItemDataBound hides it. Example: deleting SLno 2
                        ' out of 3 leaves three rows with the second one hidden.
                        If e.CommandArgument = CType(rptInnerData.Items(J).FindControl("hidSLno"), Web.UI.HtmlControls.HtmlInputHidden).Value Then
                            drow("RemoveMode") = 1
                            drow("EditMode") = 0
                        Else
                            drow("RemoveMode") = CType(rptInnerData.Items(J).FindControl("hidRemove"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        End If
                        dt.Rows.Add(drow)
                    Next
                    ' Once a row carries a pending change, the page offers Update instead of Save.
                    ' The buttons are toggled both through server-side Visible and through client
                    ' script.
                    btnUpdate.Visible = True
                    genFun.RunScript(Me, "$('#btnUpdate').show();", True)
                    cmdSavenew.Visible = False
                    genFun.RunScript(Me, "$('#cmdSavenew').hide();", True)

                    rptInnerData = Nothing
                    dt.AcceptChanges()
                    RptPurchase.DataSource = dt
                    RptPurchase.DataBind()

                Case "EditRow"
                    ' Sets hdnMode to "E" so the next AddRow updates this row through
                    ' hidFootItemSlno instead of adding a new one.
                    hdnMode.Value = "E"

                    enabletext()
                    BLLLaundry = New LaundryBLL
                    Dim rptInnerData As System.Web.UI.WebControls.Repeater = RptPurchase
                    ' dt has just been cleared and has no rows here, so the SU_CODE lookup in the
                    ' loop finds nothing and the footer is always filled.
                    dt.Clear()
                    drow = dt.NewRow

                    For L = 0 To RptPurchase.Items.Count - 1
                        ' The row whose hidSLno equals the command argument is the one copied into
                        ' the footer.
                        If e.CommandArgument = CType(rptInnerData.Items(L).FindControl("hidSLno"), Web.UI.HtmlControls.HtmlInputHidden).Value Then

                            Dim ctlFooter As Control = RptPurchase.Controls(RptPurchase.Controls.Count - 1).Controls(0)
                            ' Puts focus on the manual quantity box, the first field a user is
                            ' likely to change while editing.
                            CType(ctlFooter.FindControl("txtORN_MANUAL"), Web.UI.WebControls.TextBox).Focus()

                            If (dt.Select("SU_CODE='" & CType(ctlFooter.FindControl("txtITEMhideList"), Web.UI.HtmlControls.HtmlInputHidden).Value & "'").Count = 0) Then
                                CType(ctlFooter.FindControl("txtmcc_alias"), Web.UI.WebControls.TextBox).Text = CType(RptPurchase.Items(L).FindControl("hidCategory"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txtitc_desc"), Web.UI.WebControls.TextBox).Text = CType(RptPurchase.Items(L).FindControl("hidMedicine"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txtor_Date"), Web.UI.WebControls.TextBox).Text = CType(RptPurchase.Items(L).FindControl("hidDate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txtORN_PHQOH"), Web.UI.WebControls.TextBox).Text = CType(RptPurchase.Items(L).FindControl("hidPHQOH"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txtORN_QOH"), Web.UI.WebControls.TextBox).Text = CType(RptPurchase.Items(L).FindControl("hidQOH"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txtORN_REORDER"), Web.UI.WebControls.TextBox).Text = CType(RptPurchase.Items(L).FindControl("hidREORDER"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txtORN_MANUAL"), Web.UI.WebControls.TextBox).Text = CType(RptPurchase.Items(L).FindControl("hidmanual"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txtORN_FREE"), Web.UI.WebControls.TextBox).Text = CType(RptPurchase.Items(L).FindControl("hidfree"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txtpdN_RATE"), Web.UI.WebControls.TextBox).Text = CType(RptPurchase.Items(L).FindControl("hidrate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                ' Carries the row's SLno to AddRow, which uses it to find the row
                                ' to update.
                                CType(ctlFooter.FindControl("hidFootItemSlno"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hidSLno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_incslno"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hid_incslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_itcode"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hiditcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_stcode"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hidstcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_hidinno"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hidinno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                ' The item code goes into the same hidden footer field that
                                ' AddRow's duplicate check reads.
                                CType(ctlFooter.FindControl("txtITEMhideList"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hidItemCode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_itnslno"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hid_itnslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_quno"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hdn_quno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_txcode"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hdn_txcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_pdnstrip"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hdn_pdnstrip"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_purtype"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hdn_purtype"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_freetype"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hdn_freetype"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_itnmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hdn_itnmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_orgmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hdn_orgmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(ctlFooter.FindControl("txthid_itnpack"), Web.UI.HtmlControls.HtmlInputHidden).Value = CType(RptPurchase.Items(L).FindControl("hid_itnpack"), Web.UI.HtmlControls.HtmlInputHidden).Value

                            End If

                            ctlFooter = Nothing
                            drow("EditMode") = 1
                        End If
                    Next
                    rptInnerData = Nothing
                    ' Editing starts a pending change, so Update is shown and Save is hidden here,
                    ' as in DeleteRow.
                    btnUpdate.Visible = True
                    genFun.RunScript(Me, "$('#btnUpdate').show();", True)
                    cmdSavenew.Visible = False
                    genFun.RunScript(Me, "$('#cmdSavenew').hide();", True)
            End Select
        Catch ex As Exception
            ' The exception text is JavaScript-string-encoded because it is placed inside a
            ' single-quoted script argument.
            RunScript("ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');")

            Dim objGenFun As New GenFunction

            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")


        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Blanks the four order-detail inputs. BTNOK_ServerClick clears the same four fields and also
    ''' txtdate.
    ''' </summary>
    Private Sub clear()
        txtdelivery.Value = ""
        txtdispatch.Value = ""
        txtpayment.Value = ""
        txtremarks.Value = ""
    End Sub


    ''' <summary>
    ''' Reloads RptPurchase from the database for the supplier in hdnslno, which drops any unsaved
    ''' edit or remove flags. The heading text that FillRepeaterpurchase just wrote is then
    ''' replaced, and highlightRow(false) runs on the client afterwards.
    ''' </summary>
    Protected Sub btndisp_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndisp.ServerClick
        FillRepeaterpurchase()
        divpurchasemain.InnerHtml = "Purchases of Supplier(" & HttpUtility.HtmlEncode(hidsupplier.Value) & ")"
        objGenFun.RunScript(Me, " highlightRow(false); ", True)

    End Sub

    Protected Sub BTNpopup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNpopup.Click
        ' Only shows the add-purchase-order panel. No data is loaded here.
        divAddPurchaseOrder.Visible = True
    End Sub
    ''' <summary>
    ''' Hides the panel and empties its date and detail inputs, so the next opening starts blank.
    ''' </summary>
    Protected Sub BTNOK_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNOK.Click
        divAddPurchaseOrder.Visible = False
        txtdate.Value = ""
        txtdelivery.Value = ""
        txtdispatch.Value = ""
        txtpayment.Value = ""
        txtremarks.Value = ""
    End Sub
    ''' <summary>
    ''' Looks up the last purchases of the item whose code is in the page-level hiditcode. The
    ''' dialog title is JavaScript-encoded because it goes inside a script string, while the panel
    ''' header is HTML-encoded because it is markup. An empty result hides the panel instead of
    ''' opening the dialog.
    ''' </summary>
    Protected Sub btndisppurch_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndisppurch.ServerClick
        Dim purchase As New PharmacyStoreBLL
        Dim dt As New DataTable
        Dim itcode As String = ""
        Try
            itcode = Trim(hiditcode.Value)
            dt = purchase.Getlastpurchasefordisp(itcode)
            If dt.Rows.Count > 0 Then
                objGenFun.RunScript(Me, "showLastPurchaseDialog('Last Three Purchases of Item(" & HttpUtility.JavaScriptStringEncode(hidmedicide.Value) & ")')", True)
                purchasehead.InnerHtml = "Last Three Purchases of Item(" & HttpUtility.HtmlEncode(hidmedicide.Value) & ")"
                RptlastThreePurchase.DataSource = dt
                RptlastThreePurchase.DataBind()

            Else
                objGenFun.RunScript(Me, "$('#lastThreePurchase').hide();", True)
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Load Supplier Details.');")
        End Try
    End Sub
    ''' <summary>
    ''' Validates the selections and builds a PurchaseOrderMarkingDTO: one master entry for each
    ''' checked supplier in rptList and one item entry for each checked row in RptPurchase. It then
    ''' calls SavePurchaseOrderMarking, and the returned code decides the next step. Each check that
    ''' fails shows a warning and leaves the method. The Finally block re-enables cmdSavenew on the
    ''' client on every path, including an Exit Sub inside the Try.
    ''' </summary>
    Private Sub save()
        Dim ItemListmast As New List(Of AddPordMastList)
        Dim ItemMarkLists As New List(Of EditEntrylistDTO)

        Dim purchases As New PurchaseOrderMarkingDTO
        Dim purchase As New PharmacyStoreBLL

        Dim Generalflag As Boolean
        Dim POcode As String = ""
        Dim GenFUN As New GenFunction

        Dim chkstate As New Web.UI.HtmlControls.HtmlInputCheckBox
        Dim headstate As Boolean
        Dim ChkHead As New CheckBox
        Dim Itemstate As Boolean
        Dim icount As Integer = 0

        Dim currentDate As Date
        Dim Codeitmas As String
        Dim tempitem As String = ""
        Codeitmas = ""
        Dim PoValidupto As Date
        Try

            ' hdnvaliddate is read as dd/MM/yyyy. The parsed date is used only for the comparison
            ' with today below.
            GenFUN.ConvertToDate(hdnvaliddate.Value, PoValidupto, "dd/MM/yyyy")
            currentDate = Today
            Dim rptInnerDatatop As System.Web.UI.WebControls.Repeater = rptList
            ' Stops at the first checked supplier. Only the fact that at least one supplier is
            ' checked matters here.
            For i As Integer = 0 To rptList.Items.Count - 1


                chkstate = CType(rptInnerDatatop.Items(i).FindControl("chkmark"), Web.UI.HtmlControls.HtmlInputCheckBox)
                If chkstate.Checked Then
                    headstate = True
                    Exit For
                End If
            Next
            rptInnerDatatop = Nothing

            If headstate = True Then
                ' The validity date must be strictly after today. Example: a date equal to today
                ' leaves Generalflag False, and the final Else reports the PO expiry error;
                ' tomorrow's date passes. The item checks below still run before that Else is
                ' reached.
                If PoValidupto > currentDate Then
                    Generalflag = True
                End If
            Else
                ' With no supplier checked, the method ends before any item check runs.
                GenFUN.RunScript(Me, "ShowError('Warning','Please select a supplier ');", True)
                Exit Sub

            End If

            Dim rptInnerDatapur As System.Web.UI.WebControls.Repeater = RptPurchase
            For j As Integer = 0 To RptPurchase.Items.Count - 1
                ChkHead = CType(rptInnerDatapur.Items(j).FindControl("chkSelect"), CheckBox)
                If ChkHead.Checked Then
                    Itemstate = True
                    Exit For
                End If
            Next
            rptInnerDatapur = Nothing

            ' Rows are counted only when a positive limit is set. Example: with a limit of 5 and
            ' six checked rows, the warning names 5 and nothing is saved. With a limit of 0 or an
            ' empty limit, icount stays 0 and the comparison below never blocks.
            If Val(hdn_itemlimit.Value) > 0 Then
                Dim rptInnerDatalim As System.Web.UI.WebControls.Repeater = RptPurchase
                For k As Integer = 0 To RptPurchase.Items.Count - 1
                    If CType(rptInnerDatalim.Items(k).FindControl("chkSelect"), CheckBox).Checked Then
                        icount = icount + 1
                    End If
                Next
                rptInnerDatalim = Nothing
            End If

            If icount > Val(hdn_itemlimit.Value) Then
                GenFUN.RunScript(Me, "ShowError('Warning','Number of item under the supplier exceeds the limit of " & Val(hdn_itemlimit.Value) & ".');", True)
                Exit Sub
            End If

            ' With no item checked, a warning is shown here but the method continues. The empty
            ' selection is stopped by the ItemList count check further down.
            If Itemstate = True Then

            Else
                GenFUN.RunScript(Me, "ShowError('Warning','Please select a purchase details to mark ');", True)
            End If
            If Generalflag = True Then
                Dim rptInnerData As System.Web.UI.WebControls.Repeater = rptList
                For j As Integer = 0 To rptList.Items.Count - 1
                    If CType(rptInnerData.Items(j).FindControl("chkmark"), Web.UI.HtmlControls.HtmlInputCheckBox).Checked Then
                        ' One master entry is made per checked supplier. Single quotes in payment,
                        ' remark and dispatch are doubled before the text is handed to the
                        ' business layer.
                        Dim purchasemst As New AddPordMastList
                        purchasemst.POC_DELIVERY = CType(rptInnerData.Items(j).FindControl("hiddelivery"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ' The expected delivery date is optional. An empty field gives Nothing,
                        ' and any other value is parsed as dd/MM/yyyy.
                        If CType(rptInnerData.Items(j).FindControl("hiddeldate"), Web.UI.HtmlControls.HtmlInputHidden).Value <> "" Then
                            Dim DeliveryDate As Date = Nothing
                            GenFUN.ConvertToDate(CType(rptInnerData.Items(j).FindControl("hiddeldate"), Web.UI.HtmlControls.HtmlInputHidden).Value, DeliveryDate, "dd/MM/yyyy")
                            purchasemst.POD_EDD = DeliveryDate
                        Else
                            purchasemst.POD_EDD = Nothing
                        End If
                        purchasemst.POC_PAYMENT = CType(rptInnerData.Items(j).FindControl("hidpayment"), Web.UI.HtmlControls.HtmlInputHidden).Value.Replace("'", "''")
                        purchasemst.POC_REMARK = CType(rptInnerData.Items(j).FindControl("hidremark"), Web.UI.HtmlControls.HtmlInputHidden).Value.Replace("'", "''")
                        purchasemst.POC_DISPATCH = CType(rptInnerData.Items(j).FindControl("hiddespatch"), Web.UI.HtmlControls.HtmlInputHidden).Value.Replace("'", "''")
                        purchasemst.SU_CODE = CType(rptInnerData.Items(j).FindControl("hidItemCode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        purchasemst.PON_AMOUNT = CType(rptInnerData.Items(j).FindControl("hdnamt"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ' Hospital, user and counter come from the session, not from the form.
                        purchasemst.MH_CODE = Session("HoCode")
                        purchasemst.US_CODE = Session("UserCode")
                        purchasemst.ST_CODE = Session("StoreCounter")
                        ' Each checked supplier's validity date must parse. Otherwise the
                        ' exception goes to the Catch below, which logs it and shows the general
                        ' save failure, so nothing is saved.
                        If Not (New GenFunction).ConvertToDate(CType(rptInnerData.Items(j).FindControl("hdnvalidupto"), Web.UI.HtmlControls.HtmlInputHidden).Value.Trim, purchasemst.POD_VALIDUPTO, "dd/MM/yyyy") Then

                            Throw New Exception("Invalid Valid date")
                        End If
                        ItemListmast.Add(purchasemst)

                    End If
                Next
                rptInnerData = Nothing

                tempitem = ""
                purchases.ItemListPordmast = ItemListmast
                Dim rptPurchaseInner As System.Web.UI.WebControls.Repeater = RptPurchase
                For i As Integer = 0 To RptPurchase.Items.Count - 1
                    If CType(rptPurchaseInner.Items(i).FindControl("chkSelect"), CheckBox).Checked Then
                        Dim ItemCancel As New EditEntrylistDTO
                        Codeitmas = CType(rptPurchaseInner.Items(i).FindControl("hiditcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ' The item code is compared only with the code of the previously checked
                        ' row. Example: codes A then A are blocked, while A, B, A pass this check.
                        If String.Compare(Codeitmas, tempitem) = 0 Then
                            GenFUN.RunScript(Me, "ShowError('Warning','Same items cannot be marked at a time ');", True)
                            Exit Sub
                        End If
                        ItemCancel.PDN_RATE = CType(rptPurchaseInner.Items(i).FindControl("hidrate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ' In VB an empty string equals Nothing, so an empty free quantity becomes
                        ' 0. Otherwise Val reads the leading number, so "2" gives 2 and
                        ' non-numeric text gives 0.
                        If CType(rptPurchaseInner.Items(i).FindControl("hidfree"), Web.UI.HtmlControls.HtmlInputHidden).Value = Nothing Then
                            ItemCancel.ORN_FREE = 0
                        Else
                            ItemCancel.ORN_FREE = Val(CType(rptPurchaseInner.Items(i).FindControl("hidfree"), Web.UI.HtmlControls.HtmlInputHidden).Value)
                        End If

                        ItemCancel.ITC_DESC = CType(rptPurchaseInner.Items(i).FindControl("hidMedicine"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.editmode = CType(rptPurchaseInner.Items(i).FindControl("hidEdit"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.deletemode = CType(rptPurchaseInner.Items(i).FindControl("hidRemove"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.IT_CODE = CType(rptPurchaseInner.Items(i).FindControl("hiditcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.SU_CODE = CType(rptPurchaseInner.Items(i).FindControl("hidItemCode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.ST_CODE = CType(rptPurchaseInner.Items(i).FindControl("hidstcode"), Web.UI.HtmlControls.HtmlInputHidden).Value

                        ' An empty order date gives Nothing. Unlike btnUpdate_ServerClick, this
                        ' method does not reject an empty date.
                        If CType(rptPurchaseInner.Items(i).FindControl("hidDate"), Web.UI.HtmlControls.HtmlInputHidden).Value = Nothing Then
                            ItemCancel.OR_DATE = Nothing
                        Else


                            GenFUN.ConvertToDate(CType(rptPurchaseInner.Items(i).FindControl("hidDate"), Web.UI.HtmlControls.HtmlInputHidden).Value, ItemCancel.OR_DATE, "dd/MM/yyyy")
                        End If

                        ItemCancel.IN_NO = CType(rptPurchaseInner.Items(i).FindControl("hidinno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.INC_SLNO = CType(rptPurchaseInner.Items(i).FindControl("hid_incslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.ITN_SLNO = Val(CType(rptPurchaseInner.Items(i).FindControl("hid_itnslno"), Web.UI.HtmlControls.HtmlInputHidden).Value)
                        ItemCancel.PDN_RATE = CType(rptPurchaseInner.Items(i).FindControl("hidrate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ' The manual quantity is sent twice, as ORN_MANUAL and INN_QTY, and the
                        ' rate is likewise sent as both PDN_RATE and INN_RATE.
                        ItemCancel.ORN_MANUAL = CType(rptPurchaseInner.Items(i).FindControl("hidmanual"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.INN_QTY = CType(rptPurchaseInner.Items(i).FindControl("hidmanual"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.INN_RATE = CType(rptPurchaseInner.Items(i).FindControl("hidrate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.US_CODE = Session("UserCode")
                        ItemCancel.QUNO = CType(rptPurchaseInner.Items(i).FindControl("hdn_quno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.TAXCODE = CType(rptPurchaseInner.Items(i).FindControl("hdn_txcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.itn_strip = CType(rptPurchaseInner.Items(i).FindControl("hdn_pdnstrip"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.itc_purtype = CType(rptPurchaseInner.Items(i).FindControl("hdn_purtype"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.itc_fretype = CType(rptPurchaseInner.Items(i).FindControl("hdn_freetype"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.itn_mrp = CType(rptPurchaseInner.Items(i).FindControl("hdn_itnmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.itn_originalmrp = CType(rptPurchaseInner.Items(i).FindControl("hdn_orgmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemCancel.MHCODE = Session("HoCode")
                        ' Every item gets the same validity date, taken from hdnvaliddate, which
                        ' FillRepeater set from the first supplier row.
                        If hdnvaliddate.Value.Trim = Nothing Then
                            ItemCancel.validupto = Nothing
                        Else
                            Dim ItemValidUpto As Date = Nothing
                            GenFUN.ConvertToDate(hdnvaliddate.Value, ItemValidUpto, "dd/MM/yyyy")
                            ItemCancel.validupto = ItemValidUpto
                        End If

                        ItemCancel.itn_pack = CType(rptPurchaseInner.Items(i).FindControl("hid_itnpack"), Web.UI.HtmlControls.HtmlInputHidden).Value
                        ItemMarkLists.Add(ItemCancel)
                        ' Remembered here so the next checked row can be compared with this one's
                        ' code.
                        tempitem = Codeitmas

                    End If

                Next
                rptPurchaseInner = Nothing
                purchases.ItemList = ItemMarkLists
                ' No item entry was built, so the save stops and focus moves to the first row's
                ' checkbox when one exists.
                If purchases.ItemList.Count = 0 Then
                    RunScript("ShowError('Warning','Select any item to save');")
                    If RptPurchase.Items.Count > 0 Then
                        CType(RptPurchase.Items(0).FindControl("chkSelect"), CheckBox).Focus()
                    End If
                    Exit Sub

                End If
                If RptPurchase.Items.Count > 0 Then
                    ' An empty returned code counts as failure in the test below.
                    POcode = purchase.SavePurchaseOrderMarking(purchases)
                Else
                    POcode = ""
                    RunScript("ShowError('Warning','No Data to Save.');")
                End If
                GenFUN.RunScript(Me, " $('#cmdSavenew').removeAttr('disabled');", True)
                cmdSavenew.Enabled = True

                ' When the bulk flag is "N", the new code is stored in hdnpocslno and the client
                ' clicks btnpurchaseorder. For any other flag value, a success message is shown
                ' and both lists are reloaded, which also clears the checks.
                If POcode <> "" Then
                    If Trim(hdn_bulkgen.Value) = "N" Then
                        hdnpocslno.Value = Trim(POcode)
                        GenFUN.RunScript(Me, "$('#btnpurchaseorder').click();", True)
                    Else
                        GenFUN.RunScript(Me, "ShowError('Info','Saved Successfully ');", True)
                        FillRepeater()
                        FillRepeaterpurchase()
                    End If
                Else
                    RunScript("ShowError('Warning','Sorry, Unable to save...Something went wrong ');")

                End If
            Else
                ' Reached only when the validity date is not after today, even if a supplier was
                ' checked.
                RunScript("ShowError('Error','PO expiry against should be greater than current date.');")
                Exit Sub
            End If
        Catch ex As Exception
            GenFUN.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Save Purchase Order.');")
        Finally
            RunScript("$('#cmdSavenew').removeAttr('disabled');", True)
        End Try
    End Sub

    ''' <summary>
    ''' When the bulk flag is "N", this only triggers btndispmsg on the client and returns. In that
    ''' flow save runs from btnconfirmorder_ServerClick, which calls it without this check. For any
    ''' other flag value, save runs at once.
    ''' </summary>
    Protected Sub cmdSavenew_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSavenew.Click
        Dim GenFUN As New GenFunction
        If Trim(hdn_bulkgen.Value) = "N" Then
            GenFUN.RunScript(Me, "$('#btndispmsg').click();", True)
            Exit Sub
        Else
            save()
        End If
    End Sub

    ''' <summary>
    ''' Runs for each bound data row, not for the header or footer. A row whose hidRemove equals 1
    ''' is hidden but stays in the table and in Items, so btnUpdate_ServerClick still sends its
    ''' delete flag. The quantity inputs are enabled only when LoadRights set hidQtyEdit to "Y".
    ''' </summary>
    Protected Sub RptPurchase_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptPurchase.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hidRemove"), Web.UI.HtmlControls.HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
            If hidQtyEdit.Value = "Y" Then
                CType(e.Item.FindControl("txtmanual"), Web.UI.HtmlControls.HtmlInputText).Disabled = False
                CType(e.Item.FindControl("txtFree"), Web.UI.HtmlControls.HtmlInputText).Disabled = False
            Else
                CType(e.Item.FindControl("txtmanual"), Web.UI.HtmlControls.HtmlInputText).Disabled = True
                CType(e.Item.FindControl("txtFree"), Web.UI.HtmlControls.HtmlInputText).Disabled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Reloads both lists from the database, which discards pending edits and removals. It also
    ''' restores the Save-not-Update button state on both the server and the client.
    ''' </summary>
    Protected Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim objGenFun As New GenFunction
        FillRepeater()
        FillRepeaterpurchase()

        btnUpdate.Visible = False
        cmdSavenew.Visible = True

        objGenFun.RunScript(Me, "$('#btnUpdate').hide();", True)
        cmdSavenew.Visible = True
        ' Both highlight markers are reset to "1" before highlightRow(false) runs on the client.
        hdnHighlightSlno.Value = "1"
        hdnHighlightSlno2.Value = "1"
        objGenFun.RunScript(Me, "$('#cmdSavenew').show();highlightRow(false);", True)
    End Sub

    ''' <summary>
    ''' Sends the pending edits and removals made through EditRow, DeleteRow and
    ''' btnDelete_ServerClick to UpdatePruchases. On success it switches back to the Save button and
    ''' reloads both lists.
    ''' </summary>
    Protected Sub btnUpdate_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.ServerClick
        Dim ItemListmast As New List(Of AddPordMastList)
        Dim ItemMarkLists As New List(Of EditEntrylistDTO)

        Dim purchases As New PurchaseOrderMarkingDTO
        Dim purchase As New PharmacyStoreBLL

        Dim Generalflag As Boolean
        Dim POcode As String = ""
        Dim flag As Boolean = False
        Dim genFun As New GenFunction
        Try
            Dim rptPurchaseInner As System.Web.UI.WebControls.Repeater = RptPurchase
            For i As Integer = 0 To RptPurchase.Items.Count - 1
                ' The update proceeds when any item has a non-empty hidRemove or hidEdit. A value
                ' of "0" is not empty, so it also counts.
                If CType(rptPurchaseInner.Items(i).FindControl("hidRemove"), Web.UI.HtmlControls.HtmlInputHidden).Value <> "" Or CType(rptPurchaseInner.Items(i).FindControl("hidEdit"), Web.UI.HtmlControls.HtmlInputHidden).Value <> "" Then
                    Generalflag = True
                    Exit For
                End If
            Next
            rptPurchaseInner = Nothing

            If Generalflag = True Then
                Dim rptPurchaseInner1 As System.Web.UI.WebControls.Repeater = RptPurchase
                ' Every item is sent, not only the flagged ones. Each entry carries its editmode
                ' and deletemode values for the business layer.
                For i As Integer = 0 To RptPurchase.Items.Count - 1
                    Dim ItemCancel As New EditEntrylistDTO

                    ItemCancel.PDN_RATE = CType(rptPurchaseInner1.Items(i).FindControl("hidrate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    If CType(rptPurchaseInner1.Items(i).FindControl("hidfree"), Web.UI.HtmlControls.HtmlInputHidden).Value = Nothing Then
                        ItemCancel.ORN_FREE = 0
                    Else
                        ItemCancel.ORN_FREE = Val(CType(rptPurchaseInner1.Items(i).FindControl("hidfree"), Web.UI.HtmlControls.HtmlInputHidden).Value)
                    End If

                    ItemCancel.ITC_DESC = CType(rptPurchaseInner1.Items(i).FindControl("hidMedicine"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ItemCancel.editmode = CType(rptPurchaseInner1.Items(i).FindControl("hidEdit"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ItemCancel.deletemode = CType(rptPurchaseInner1.Items(i).FindControl("hidRemove"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ItemCancel.IT_CODE = CType(rptPurchaseInner1.Items(i).FindControl("hiditcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ItemCancel.SU_CODE = CType(rptPurchaseInner1.Items(i).FindControl("hidItemCode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ItemCancel.ST_CODE = CType(rptPurchaseInner1.Items(i).FindControl("hidstcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' The order date is required here. An empty or malformed date throws, and the
                    ' whole update is reported as failed.
                    If Not (New GenFunction).ConvertToDate(CType(rptPurchaseInner1.Items(i).FindControl("hidDate"), Web.UI.HtmlControls.HtmlInputHidden).Value.Trim, ItemCancel.OR_DATE, "dd/MM/yyyy") Then
                        Throw New Exception("Invalid ORN date")
                    End If

                    ' These are the remarks that btnDelete_ServerClick stored for a removed row.
                    ItemCancel.CancelRemarks = CType(rptPurchaseInner1.Items(i).FindControl("hidCanRemarks"), Web.UI.HtmlControls.HtmlInputHidden).Value

                    ItemCancel.IN_NO = CType(rptPurchaseInner1.Items(i).FindControl("hidinno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ItemCancel.INC_SLNO = CType(rptPurchaseInner1.Items(i).FindControl("hid_incslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ItemCancel.ITN_SLNO = Val(CType(rptPurchaseInner1.Items(i).FindControl("hid_itnslno"), Web.UI.HtmlControls.HtmlInputHidden).Value)
                    ItemCancel.PDN_RATE = CType(rptPurchaseInner1.Items(i).FindControl("hidrate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ItemCancel.ORN_MANUAL = CType(rptPurchaseInner1.Items(i).FindControl("hidmanual"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ItemCancel.INN_QTY = CType(rptPurchaseInner1.Items(i).FindControl("hidmanual"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ItemCancel.INN_RATE = CType(rptPurchaseInner1.Items(i).FindControl("hidrate"), Web.UI.HtmlControls.HtmlInputHidden).Value
                    ItemCancel.US_CODE = Session("UserCode")

                    ItemMarkLists.Add(ItemCancel)

                Next
                rptPurchaseInner1 = Nothing
                purchases.ItemList = ItemMarkLists
                If RptPurchase.Items.Count > 0 Then
                    ' UpdatePruchases returns a Boolean, which replaces the code check used in
                    ' save.
                    flag = purchase.UpdatePruchases(purchases)
                Else
                    flag = False
                    RunScript("ShowError('Warning','No Data to Update.');")
                End If
                If flag Then
                    genFun.RunScript(Me, "ShowError('Info','Data updated Successfully ');", True)
                    btnUpdate.Visible = False
                    genFun.RunScript(Me, "$('#btnUpdate').hide();", True)
                    cmdSavenew.Visible = True
                    genFun.RunScript(Me, "$('#cmdSavenew').show();", True)
                    ' Reloading from the database rebuilds the grid and resets every row's
                    ' client-state flags to 0.
                    FillRepeater()
                    FillRepeaterpurchase()
                Else
                    RunScript("ShowError('Warning','Sorry, Unable to save...Something went wrong ');")

                End If
            Else
                RunScript("ShowError('Warning','No Data to Update.');")
                Exit Sub
            End If
        Catch ex As Exception
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Update Purchase Details.');")
        End Try

    End Sub

    ''' <summary>
    ''' Calls save with no bulk-flag check. This is the second step of the "N" flow that
    ''' cmdSavenew_ServerClick starts.
    ''' </summary>
    Protected Sub btnconfirmorder_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnconfirmorder.ServerClick
        save()
    End Sub

    ''' <summary>
    ''' Works like the DeleteRow command, but takes the row number from hidDeleteRow and the reason
    ''' from hidCancelRemarks. It flags the row instead of deleting it and switches the page to the
    ''' Update button.
    ''' </summary>
    Protected Sub btnDelete_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.ServerClick

        Dim dt As New DataTable
        Dim drow As DataRow
        Dim SlNo As Integer = 0
        Dim J As Integer

        Dim genFun As New GenFunction
        'ADDING COLOMNS
        dt.Columns.Add("SLno")
        dt.Columns.Add("mcc_alias")
        dt.Columns.Add("itc_desc")
        dt.Columns.Add("or_Date")
        dt.Columns.Add("ORN_PHQOH")
        dt.Columns.Add("ORN_QOH")
        dt.Columns.Add("ORN_REORDER")
        dt.Columns.Add("ORN_MANUAL")
        dt.Columns.Add("ORN_FREE")
        dt.Columns.Add("pdN_RATE")
        dt.Columns.Add("SU_CODE")
        dt.Columns.Add("INC_SLNO")
        dt.Columns.Add("IT_CODE") 'txthid_itcode
        dt.Columns.Add("ST_CODE") 'txthid_stcode
        dt.Columns.Add("ITN_SLNO") 'txthid_itnslno
        dt.Columns.Add("IN_NO") 'txthid_hidinno
        dt.Columns.Add("qu_no")
        dt.Columns.Add("TX_CODE")
        dt.Columns.Add("itn_strip")
        dt.Columns.Add("itc_purtype")
        dt.Columns.Add("itc_fretype")
        dt.Columns.Add("itn_mrp")
        dt.Columns.Add("itn_originalmrp")
        dt.Columns.Add("itn_pack")

        dt.Columns.Add("EditMode")
        ' The columns are in a different order than in the ItemCommand table. Binding looks
        ' columns up by name, so the order does not matter.
        dt.Columns.Add("Remarks")
        dt.Columns.Add("RemoveMode")
        dt.Columns.Add("SaveMode")

        Dim rptInnerData As System.Web.UI.WebControls.Repeater = RptPurchase
        dt.Clear()
        For J = 0 To RptPurchase.Items.Count - 1
            drow = dt.NewRow
            SlNo = SlNo + 1

            'Adding Slno
            drow("SLno") = SlNo

            'Getting Values Of Original Items
            drow("mcc_alias") = CType(rptInnerData.Items(J).FindControl("hidCategory"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("itc_desc") = CType(rptInnerData.Items(J).FindControl("hidMedicine"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("SU_CODE") = CType(rptInnerData.Items(J).FindControl("hidItemCode"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("or_Date") = CType(rptInnerData.Items(J).FindControl("hidDate"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("ORN_PHQOH") = CType(rptInnerData.Items(J).FindControl("hidPHQOH"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("ORN_QOH") = CType(rptInnerData.Items(J).FindControl("hidQOH"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("ORN_REORDER") = CType(rptInnerData.Items(J).FindControl("hidREORDER"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("ORN_MANUAL") = CType(rptInnerData.Items(J).FindControl("hidmanual"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("ORN_FREE") = CType(rptInnerData.Items(J).FindControl("hidfree"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("pdN_RATE") = CType(rptInnerData.Items(J).FindControl("hidrate"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("INC_SLNO") = CType(rptInnerData.Items(J).FindControl("hid_incslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("IT_CODE") = CType(rptInnerData.Items(J).FindControl("hiditcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("ST_CODE") = CType(rptInnerData.Items(J).FindControl("hidstcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("IN_NO") = CType(rptInnerData.Items(J).FindControl("hidinno"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("qu_no") = CType(rptInnerData.Items(J).FindControl("hdn_quno"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("TX_CODE") = CType(rptInnerData.Items(J).FindControl("hdn_txcode"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("itn_strip") = CType(rptInnerData.Items(J).FindControl("hdn_pdnstrip"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("itc_purtype") = CType(rptInnerData.Items(J).FindControl("hdn_purtype"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("itc_fretype") = CType(rptInnerData.Items(J).FindControl("hdn_freetype"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("itn_mrp") = CType(rptInnerData.Items(J).FindControl("hdn_itnmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("itn_originalmrp") = CType(rptInnerData.Items(J).FindControl("hdn_orgmrp"), Web.UI.HtmlControls.HtmlInputHidden).Value

            drow("ITN_SLNO") = CType(rptInnerData.Items(J).FindControl("hid_itnslno"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("itn_pack") = CType(rptInnerData.Items(J).FindControl("hid_itnpack"), Web.UI.HtmlControls.HtmlInputHidden).Value

            drow("RemoveMode") = CType(rptInnerData.Items(J).FindControl("hidRemove"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("EditMode") = CType(rptInnerData.Items(J).FindControl("hidEdit"), Web.UI.HtmlControls.HtmlInputHidden).Value
            drow("SaveMode") = CType(rptInnerData.Items(J).FindControl("hidSaved"), Web.UI.HtmlControls.HtmlInputHidden).Value


            ' Resets hidSaved on the posted controls. The rebind below replaces them with values
            ' from the table.
            CType(rptInnerData.Items(J).FindControl("hidSaved"), Web.UI.HtmlControls.HtmlInputHidden).Value = 0

            ' Example: hidDeleteRow "2" flags the second item with RemoveMode 1 and EditMode 0 and
            ' gives it the remarks from hidCancelRemarks. Other rows keep the remarks from their
            ' own hidCanRemarks, so reasons from earlier deletions last until
            ' btnUpdate_ServerClick sends them.
            If hidDeleteRow.Value = CType(rptInnerData.Items(J).FindControl("hidSLno"), Web.UI.HtmlControls.HtmlInputHidden).Value Then
                drow("RemoveMode") = 1
                drow("EditMode") = 0
                drow("Remarks") = hidCancelRemarks.Value
            Else
                drow("RemoveMode") = CType(rptInnerData.Items(J).FindControl("hidRemove"), Web.UI.HtmlControls.HtmlInputHidden).Value
                drow("Remarks") = CType(rptInnerData.Items(J).FindControl("hidCanRemarks"), Web.UI.HtmlControls.HtmlInputHidden).Value
            End If

            dt.Rows.Add(drow)


        Next

        ' As in the DeleteRow command, a pending removal means Update is shown and Save is hidden,
        ' on both the server and the client.
        btnUpdate.Visible = True
        genFun.RunScript(Me, "$('#btnUpdate').show();", True)
        cmdSavenew.Visible = False
        genFun.RunScript(Me, "$('#cmdSavenew').hide();", True)
        rptInnerData = Nothing
        dt.AcceptChanges()
        RptPurchase.DataSource = dt
        RptPurchase.DataBind()
    End Sub
    ''' <summary>
    ''' Reads the menu rights of the session user for item type "PS". The presence of the
    ''' ALLOW_QTY_EDIT_POMARK entry decides hidQtyEdit, which RptPurchase_ItemDataBound reads when
    ''' binding. That is why Page_Load calls this method before FillRepeaterpurchase.
    ''' </summary>
    Private Sub LoadRights()
        Dim MenuBLL As New MenuBLL
        Dim UserMenuDT As New DataTable
        Dim ItemType As String = "PS"


        UserMenuDT = MenuBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), ItemType, "S", "")

        ' When the user has no menu rows at all, hidQtyEdit is not changed and keeps the value it
        ' already holds.
        If UserMenuDT.Rows.Count > 0 Then

            ' Only whether the entry exists matters. How many matching rows exist does not change
            ' the result.
            If UserMenuDT.Select("CMENU_UNIQUEID='ALLOW_QTY_EDIT_POMARK'").Count() > 0 Then
                hidQtyEdit.Value = "Y"
            Else
                hidQtyEdit.Value = "N"
            End If


        End If
    End Sub
End Class
