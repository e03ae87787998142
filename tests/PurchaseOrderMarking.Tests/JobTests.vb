Imports System.IO
Imports System.Net

''' <summary>One test for each job of the page, through the served page as a browser drives it.</summary>
Public Class JobTests

    ''' <summary>
    ''' Repeater names that RowField turns into posted control names, e.g. row 0 of RptPurchase
    ''' gives RptPurchase$ctl01$….
    ''' </summary>
    Private Const Rows As String = "RptPurchase"
    Private Const Suppliers As String = "rptList"

    ''' <summary>Ticks the first supplier and the given item rows, as the user marks them.</summary>
    Private Shared Function Marked(ByVal ParamArray itemRows As Integer()) As String()
        ' A ticked checkbox posts "on", so the first supplier row is always ticked and each given
        ' item row is ticked after it.
        Dim changes As New List(Of String) From {PageSession.RowField(Suppliers, 0, "chkmark"), "on"}
        For Each row As Integer In itemRows
            changes.Add(PageSession.RowField(Rows, row, "chkSelect"))
            changes.Add("on")
        Next
        Return changes.ToArray()
    End Function

    ''' <summary>
    ''' Appends more name, value pairs to a change list so that Post gets them as one array.
    ''' </summary>
    Private Shared Function Plus(ByVal first As String(), ByVal ParamArray more As String()) As String()
        Return first.Concat(more).ToArray()
    End Function

    <Fact>
    Public Sub OpenPage_LoadsSettingsRightsParametersSuppliersAndFirstSuppliersItems()
        ' Item limit 7 and validity days 12 are set so the test can check that they come back in
        ' the hidden fields.
        Dim data As New StoreData(itemLimit:=7, validityDays:=12)
        Dim first As String = data.AddSupplier("A")
        Dim second As String = data.AddSupplier("B")
        Dim item As String = data.AddItem("FIRST ITEM")
        data.AddPending(first, item)
        data.AddPending(second, data.AddItem("SECOND ITEM"))

        Dim page As PageSession = data.SignIn()

        ' Each expected value is read from hospital_settings at run time, so the test holds for
        ' any decimal setting: hon_decimal goes to hidHospitalRateRound and hon_inventorydecimal
        ' to hidrateround.
        Assert.Equal(Convert.ToString(data.Scalar("SELECT hon_decimal FROM hospital_settings LIMIT 1")), page.Fields("hidHospitalRateRound"))
        Assert.Equal(Convert.ToString(data.Scalar("SELECT hon_inventorydecimal FROM hospital_settings LIMIT 1")), page.Fields("hidrateround"))
        ' Without a qtyEditRight argument the user has the quantity edit right, so the flag is
        ' "Y"; RuleTests checks the "N" case.
        Assert.Equal("Y", page.Fields("hidQtyEdit"))
        Assert.Equal(New String() {"Y", "7", "12"}, {page.Fields("hdn_bulkgen"), page.Fields("hdn_itemlimit"), page.Fields("hdn_validdays")})
        Assert.Contains(data.SupplierName(first), page.Html)
        Assert.Contains(data.SupplierName(second), page.Html)
        ' Suppliers are sorted by name, so "A" comes first and the page opens on its items.
        Assert.Equal(first, page.Fields("hdnslno"))
        ' Only the first supplier's single item is in the grid, so there is no second row.
        Assert.Equal(item, page.Fields(PageSession.RowField(Rows, 0, "hiditcode")))
        Assert.False(page.Fields.ContainsKey(PageSession.RowField(Rows, 1, "hiditcode")))
    End Sub

    <Fact>
    Public Sub PickSupplier_ShowsThatSuppliersItems()
        Dim data As New StoreData()
        Dim first As String = data.AddSupplier("A")
        ' The apostrophe in the name checks that the heading is HTML-encoded.
        Dim second As String = data.AddSupplier("B D'SOUZA")
        Dim firstItem As String = data.AddItem("FIRST ITEM")
        Dim secondItem As String = data.AddItem("SECOND ITEM")
        data.AddPending(first, firstItem)
        data.AddPending(second, secondItem)
        Dim page As PageSession = data.SignIn()

        ' Mirrors the page's script: the supplier code goes into hdnslno, and the name is read
        ' from the tag's data-supplier attribute before btndisp posts.
        page.Post("__EVENTTARGET", "btndisp", "hdnslno", second, "hidsupplier", page.TagAttribute("data-sucode", second, "data-supplier"))

        ' WebUtility.HtmlEncode writes the apostrophe as &#39;, so the test expects the name in
        ' that encoded form inside the heading.
        Assert.Contains("Purchases of Supplier(" & WebUtility.HtmlEncode(data.SupplierName(second)) & ")", page.Html)
        Assert.Equal(secondItem, page.Fields(PageSession.RowField(Rows, 0, "hiditcode")))
        Assert.DoesNotContain(firstItem, page.Html)
    End Sub

    <Fact>
    Public Sub LastPurchases_ShowsTheNewestThreeInThePopup()
        Dim data As New StoreData()
        Dim supplier As String = data.AddSupplier("A")
        Dim item As String = data.AddItem("CHILDREN'S SYRUP")
        data.AddPending(supplier, item)
        For day As Integer = 1 To 4
            ' Four purchases, one on each of days 1 to 4, so that the limit of three has one to
            ' drop.
            data.AddPurchase(data.Store & "D" & day, New Date(2026, 11, day), supplier, item)
        Next
        Dim page As PageSession = data.SignIn()

        page.Post("__EVENTTARGET", "btndisppurch", "hiditcode", item, "hidmedicide", page.TagAttribute("data-itcode", item, "data-medicine"))

        Assert.Contains("showLastPurchaseDialog('Last Three Purchases of Item(CHILDREN\u0027S SYRUP " & item & ")')", page.Html)
        ' Day 4 comes before day 3 because the newest purchase is listed first.
        Assert.True(page.Html.IndexOf(data.Store & "D4") < page.Html.IndexOf(data.Store & "D3"))
        Assert.Contains(data.Store & "D2", page.Html)
        ' Day 1 is the oldest of four, so LIMIT 3 leaves it out.
        Assert.DoesNotContain(data.Store & "D1", page.Html)
    End Sub

    <Fact>
    Public Sub OrderDetails_GoIntoThePurchaseOrderAndThePopupShowsAndCloses()
        Dim data As New StoreData()
        Dim supplier As String = data.AddSupplier("A")
        data.AddPending(supplier, data.AddItem("ITEM"))
        Dim page As PageSession = data.SignIn()

        ' BTNOK closes the order details popup and BTNpopup opens it; a closed popup is not
        ' rendered at all.
        page.Post("BTNOK", "Button")
        Assert.DoesNotContain("id=""divAddPurchaseOrder""", page.Html)
        page.Post("BTNpopup", "Button")
        Assert.Contains("id=""divAddPurchaseOrder""", page.Html)

        ' The order details ride in hidden fields of the supplier row and are posted along with
        ' the marked item and the cmdSavenew click.
        page.Post(Plus(Marked(0), "__EVENTTARGET", "cmdSavenew",
                       PageSession.RowField(Suppliers, 0, "hiddelivery"), "BY VAN",
                       PageSession.RowField(Suppliers, 0, "hiddeldate"), "24/12/2026",
                       PageSession.RowField(Suppliers, 0, "hidpayment"), "30 DAYS' CREDIT",
                       PageSession.RowField(Suppliers, 0, "hidremark"), "rush",
                       PageSession.RowField(Suppliers, 0, "hiddespatch"), "courier"))

        ' The dd/MM/yyyy date 24/12/2026 is stored as 2026-12-24, and the payment keeps its single
        ' apostrophe.
        Assert.Equal("BY VAN|2026-12-24|30 DAYS' CREDIT|rush|courier", data.Scalar(
            "SELECT poc_delivery || '|' || pod_edd || '|' || poc_payment || '|' || poc_remark || '|' || poc_dispatch FROM purchase_order WHERE su_code = @p0", supplier))
    End Sub

    <Fact>
    Public Sub MarkItems_SavesThemIntoAPurchaseOrder()
        Dim data As New StoreData()
        Dim supplier As String = data.AddSupplier("A")
        ' Quantity 40, free 4 and rate 2.5 should reach the order line unchanged.
        Dim markedItem As Integer = data.AddPending(supplier, data.AddItem("MARKED"), qty:=40, free:=4, rate:=2.5D)
        Dim left As String = data.AddItem("LEFT")
        data.AddPending(supplier, left)
        Dim page As PageSession = data.SignIn()

        page.Post(Plus(Marked(0), "__EVENTTARGET", "cmdSavenew"))

        Assert.Contains("Saved Successfully", page.Html)
        Dim code As String = CStr(data.Scalar("SELECT poc_code FROM purchase_order WHERE su_code = @p0", supplier))
        ' The marked row is now 'O' and carries the new order's code.
        Assert.Equal("O " & code, data.Scalar("SELECT status || ' ' || poc_code FROM pending_item WHERE inc_slno = @p0", markedItem))
        ' The numbers come back with four decimal places, so 2.5 reads as 2.5000.
        Assert.Equal("40.0000 4.0000 2.5000", data.Scalar("SELECT qty || ' ' || free || ' ' || rate FROM purchase_order_item WHERE poc_code = @p0", code))
        ' After the save the grid reloads with only the unmarked item, in row 0.
        Assert.Equal(left, page.Fields(PageSession.RowField(Rows, 0, "hiditcode")))
        Assert.False(page.Fields.ContainsKey(PageSession.RowField(Rows, 1, "hiditcode")))
    End Sub

    <Fact>
    Public Sub RemoveItemWithReason_CancelsItOnUpdate()
        Dim data As New StoreData()
        Dim supplier As String = data.AddSupplier("A")
        Dim kept As Integer = data.AddPending(supplier, data.AddItem("KEPT"))
        Dim removed As Integer = data.AddPending(supplier, data.AddItem("REMOVED"))
        Dim alsoRemoved As Integer = data.AddPending(supplier, data.AddItem("EXPIRED"))
        Dim page As PageSession = data.SignIn()

        ' The first removal is held by the page with its reason; the row leaves the grid before
        ' anything is written.
        page.Post("__EVENTTARGET", "btnDelete", "hidDeleteRow", "2", "hidCancelRemarks", "damaged")
        Assert.DoesNotContain("REMOVED", page.Html)
        page.Post("__EVENTTARGET", "btnDelete", "hidDeleteRow", "3", "hidCancelRemarks", "expired")
        ' btnUpdate sends both held removals together.
        page.Post("__EVENTTARGET", "btnUpdate")

        Assert.Contains("Data updated Successfully", page.Html)
        Assert.Equal("C damaged", data.Scalar("SELECT status || ' ' || cancel_remarks FROM pending_item WHERE inc_slno = @p0", removed))
        Assert.Equal("C expired", data.Scalar("SELECT status || ' ' || cancel_remarks FROM pending_item WHERE inc_slno = @p0", alsoRemoved))
        ' The row that was not removed stays pending.
        Assert.Equal("P", data.Scalar("SELECT status FROM pending_item WHERE inc_slno = @p0", kept))
    End Sub

    <Fact>
    Public Sub ChangeQuantityInTheRow_IsStoredOnUpdate()
        Dim data As New StoreData()
        Dim supplier As String = data.AddSupplier("A")
        Dim pending As Integer = data.AddPending(supplier, data.AddItem("EDITED"))
        Dim page As PageSession = data.SignIn()

        ' hidEdit "1" flags the row as edited; without it the new quantity and free quantity would
        ' not be sent for update.
        page.Post("__EVENTTARGET", "btnUpdate",
                  PageSession.RowField(Rows, 0, "hidmanual"), "250",
                  PageSession.RowField(Rows, 0, "hidfree"), "7",
                  PageSession.RowField(Rows, 0, "hidEdit"), "1")

        Assert.Contains("Data updated Successfully", page.Html)
        Assert.Equal("250.0000 7.0000", data.Scalar("SELECT orn_manual || ' ' || orn_free FROM pending_item WHERE inc_slno = @p0", pending))
    End Sub

    <Fact>
    Public Sub Refresh_ReloadsThePendingItems()
        Dim data As New StoreData()
        Dim supplier As String = data.AddSupplier("A")
        data.AddPending(supplier, data.AddItem("FIRST"))
        Dim page As PageSession = data.SignIn()
        Dim added As String = data.AddItem("ADDED")
        data.AddPending(supplier, added)

        ' Refresh reads the pending items again, so an item added after sign-in shows up.
        page.Post("btnRefresh", "Refresh")

        Assert.Contains(added, page.Html)
    End Sub

    <Fact>
    Public Sub Failure_IsWrittenToTheLogFile()
        Dim data As New StoreData()
        data.AddPending(data.AddSupplier("A"), data.AddItem("ITEM"))
        Dim page As PageSession = data.SignIn()
        ' The log path climbs five directories from the test output folder to src/App_Data.
        Dim log As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "src", "App_Data", "PurchaseOrderMarking.log")
        ' The file's length before the post, 0 if the file does not exist yet, so that only the
        ' text this test adds is read.
        Dim before As Long = If(File.Exists(log), New FileInfo(log).Length, 0)

        ' A store code in hidDate is not a date, so btnUpdate fails and its handler writes the
        ' exception to the log.
        page.Post("__EVENTTARGET", "btnUpdate", PageSession.RowField(Rows, 0, "hidDate"), data.Store)

        ' Reads only the text written after the recorded length.
        Dim written As String = File.ReadAllText(log).Substring(CInt(before))
        Assert.Contains("Method : btnUpdate_ServerClick , Exception: Invalid ORN date", written)
    End Sub

End Class
