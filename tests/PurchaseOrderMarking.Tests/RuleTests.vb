Imports System.Net

''' <summary>The rules, branches and error paths that the page's jobs rest on.</summary>
Public Class RuleTests

    ''' <summary>
    ''' The item grid's repeater name, used to build posted row control names.
    ''' </summary>
    Private Const Rows As String = "RptPurchase"
    ''' <summary>
    ''' The checkbox of the first supplier row.
    ''' </summary>
    Private Shared ReadOnly SupplierMark As String = PageSession.RowField("rptList", 0, "chkmark")

    ''' <summary>
    ''' The name of an item row's checkbox, e.g. row 0 gives RptPurchase$ctl01$chkSelect.
    ''' </summary>
    Private Shared Function ItemMark(ByVal row As Integer) As String
        Return PageSession.RowField(Rows, row, "chkSelect")
    End Function

    <Fact>
    Public Sub CheckSession_SendsARequestWithoutASignedInUserToTheSignIn()
        ' A fresh PageSession has never signed in, so its cookie container is empty and the
        ' request has no session.
        Using response As HttpWebResponse = New PageSession().Send(PageSession.PagePath, Nothing)
            ' Redirects are not followed, so the 302 answer and its Location header can be checked
            ' directly.
            Assert.Equal(HttpStatusCode.Found, response.StatusCode)
            Assert.EndsWith("/SignIn.aspx", response.Headers("Location"))
        End Using
    End Sub

    <Fact>
    Public Sub LoadRights_WithoutTheQuantityEditRightTheRowQuantitiesAreDisabled()
        Dim data As New StoreData(qtyEditRight:=False)
        ' The user gets a different right, so they have rights rows but none for quantity editing.
        data.Execute("INSERT INTO user_menu VALUES ('H1', @p0, 'PS', 'ANOTHER_RIGHT')", data.User)
        data.AddPending(data.AddSupplier("A"), data.AddItem("ITEM"))

        Dim page As PageSession = data.SignIn()

        Assert.Equal("N", page.Fields("hidQtyEdit"))
        ' Without the right, the first row's quantity box is rendered disabled.
        Assert.Matches("name=""RptPurchase\$ctl01\$txtmanual""[^>]*disabled", page.Html)
    End Sub

    <Fact>
    Public Sub LastPurchases_OfAnItemWithNoneHideThePopup()
        Dim data As New StoreData()
        Dim item As String = data.AddItem("NEVER BOUGHT")
        data.AddPending(data.AddSupplier("A"), item)
        Dim page As PageSession = data.SignIn()

        ' The item has no purchase history, so the query returns no rows and the popup is hidden
        ' instead of opened.
        page.Post("__EVENTTARGET", "btndisppurch", "hiditcode", item)

        Assert.Contains("$('#lastThreePurchase').hide();", page.Html)
        Assert.DoesNotContain("showLastPurchaseDialog('", page.Html)
    End Sub

    <Fact>
    Public Sub Save_WithNoSupplierTickedAsksForOne()
        Dim data As New StoreData()
        data.AddPending(data.AddSupplier("A"), data.AddItem("ITEM"))
        Dim page As PageSession = data.SignIn()

        ' An item is ticked but no supplier is, so the save stops before any order is made.
        page.Post("__EVENTTARGET", "cmdSavenew", ItemMark(0), "on")

        Assert.Contains("ShowError('Warning','Please select a supplier ')", page.Html)
        Assert.Equal(0, data.OrderCount())
    End Sub

    <Fact>
    Public Sub Save_WithTheValidityDateNotAfterTodayIsRefused()
        ' Zero validity days make the validity date today, which is not after today, so the save
        ' is refused.
        Dim data As New StoreData(validityDays:=0)
        data.AddPending(data.AddSupplier("A"), data.AddItem("ITEM"))
        Dim page As PageSession = data.SignIn()

        page.Post("__EVENTTARGET", "cmdSavenew", SupplierMark, "on", ItemMark(0), "on")

        Assert.Contains("ShowError('Error','PO expiry against should be greater than current date.')", page.Html)
        Assert.Equal(0, data.OrderCount())
    End Sub

    <Fact>
    Public Sub Save_WithMoreItemsThanTheStoresLimitIsRefusedAndWithNoLimitGoesAhead()
        ' A limit of 1 with two ticked items is one over the limit.
        Dim data As New StoreData(itemLimit:=1)
        Dim supplier As String = data.AddSupplier("A")
        data.AddPending(supplier, data.AddItem("FIRST"))
        data.AddPending(supplier, data.AddItem("SECOND"))
        Dim page As PageSession = data.SignIn()

        page.Post("__EVENTTARGET", "cmdSavenew", SupplierMark, "on", ItemMark(0), "on", ItemMark(1), "on")

        Assert.Contains("Number of item under the supplier exceeds the limit of 1.", page.Html)
        Assert.Equal(0, data.OrderCount())

        ' A NULL limit means no limit, so the same two items go through.
        data.Execute("UPDATE store_parameter SET polimit = NULL WHERE st_code = @p0", data.Store)
        ' Signs in again so that the page reloads the store parameters.
        page = data.SignIn()
        page.Post("__EVENTTARGET", "cmdSavenew", SupplierMark, "on", ItemMark(0), "on", ItemMark(1), "on")

        Assert.Contains("Saved Successfully", page.Html)
        Assert.Equal(1, data.OrderCount())
    End Sub

    <Fact>
    Public Sub Save_WithNoItemTickedAsksForOne()
        Dim data As New StoreData()
        data.AddPending(data.AddSupplier("A"), data.AddItem("ITEM"))
        Dim page As PageSession = data.SignIn()

        ' A supplier is ticked but no item is, so the save asks for an item.
        page.Post("__EVENTTARGET", "cmdSavenew", SupplierMark, "on")

        Assert.Contains("ShowError('Warning','Select any item to save')", page.Html)
        Assert.Equal(0, data.OrderCount())
    End Sub

    <Fact>
    Public Sub Save_WithTheSameItemTickedTwiceIsRefused()
        Dim data As New StoreData()
        Dim supplier As String = data.AddSupplier("A")
        Dim item As String = data.AddItem("TWICE")
        ' The same item pending twice gives two rows, and ticking both is refused.
        data.AddPending(supplier, item)
        data.AddPending(supplier, item)
        Dim page As PageSession = data.SignIn()

        page.Post("__EVENTTARGET", "cmdSavenew", SupplierMark, "on", ItemMark(0), "on", ItemMark(1), "on")

        Assert.Contains("ShowError('Warning','Same items cannot be marked at a time ')", page.Html)
        Assert.Equal(0, data.OrderCount())
    End Sub

    <Fact>
    Public Sub Save_WithoutBulkGenerationAsksFirstThenShowsTheNewOrdersCode()
        ' With bulk generation "N" the first save only asks for confirmation and writes nothing.
        Dim data As New StoreData(bulkGeneration:="N")
        data.AddPending(data.AddSupplier("A"), data.AddItem("ITEM"))
        Dim page As PageSession = data.SignIn()

        page.Post("__EVENTTARGET", "cmdSavenew", SupplierMark, "on", ItemMark(0), "on")
        Assert.Contains("$('#btndispmsg').click();", page.Html)
        Assert.Equal(0, data.OrderCount())

        ' The confirm click makes the order, and its code comes back in hdnpocslno.
        page.Post("__EVENTTARGET", "btnconfirmorder", SupplierMark, "on", ItemMark(0), "on")

        Assert.Equal(data.Scalar("SELECT poc_code FROM purchase_order WHERE st_code = @p0", data.Store), page.Fields("hdnpocslno"))
        Assert.Contains("$('#btnpurchaseorder').click();", page.Html)
    End Sub

    <Fact>
    Public Sub Update_CancelsARowRemovedByItsDeleteCommand()
        Dim data As New StoreData()
        Dim pending As Integer = data.AddPending(data.AddSupplier("A"), data.AddItem("ITEM"))
        Dim page As PageSession = data.SignIn()

        ' An image button posts its click point; Post sets .y to the same value as .x.
        page.Post(PageSession.RowField(Rows, 0, "imgDelete.x"), "4")
        ' A removal shows the update button, so the change can be saved.
        Assert.Contains("$('#btnUpdate').show();", page.Html)
        page.Post("__EVENTTARGET", "btnUpdate")

        Assert.Equal("C", data.Scalar("SELECT status FROM pending_item WHERE inc_slno = @p0", pending))
    End Sub

    <Fact>
    Public Sub Update_StoresARowEditedThroughTheFooter()
        Dim data As New StoreData()
        Dim pending As Integer = data.AddPending(data.AddSupplier("A"), data.AddItem("ITEM"), qty:=60)
        Dim page As PageSession = data.SignIn()

        ' The edit click copies row 0 into the footer, where the quantity shows as 60.0000.
        page.Post(PageSession.RowField(Rows, 0, "imgEdit.x"), "4")
        Assert.Equal("60.0000", page.Fields(page.FooterField("txtORN_MANUAL")))
        ' imgAdd in the footer puts the new quantity and free quantity back into the row before
        ' the update.
        page.Post(page.FooterField("txtORN_MANUAL"), "75", page.FooterField("txtORN_FREE"), "3", page.FooterField("txtORN_MANUAL").Replace("txtORN_MANUAL", "imgAdd.x"), "4")
        page.Post("__EVENTTARGET", "btnUpdate")

        Assert.Equal("75.0000 3.0000", data.Scalar("SELECT orn_manual || ' ' || orn_free FROM pending_item WHERE inc_slno = @p0", pending))
    End Sub

    <Fact>
    Public Sub ConvertToDate_ReadsOnlyTheGivenFormat()
        Dim value As Date
        ' Trim removes the spaces, so only the date text itself must match dd/MM/yyyy.
        Assert.True(New GenFunction().ConvertToDate(" 05/12/2026 ", value, "dd/MM/yyyy"))
        Assert.Equal(New Date(2026, 12, 5), value)
        ' ISO order does not match the given format, so parsing fails.
        Assert.False(New GenFunction().ConvertToDate("2026-12-05", value, "dd/MM/yyyy"))
        ' With dd/MM, 31 would be the month, so parsing fails.
        Assert.False(New GenFunction().ConvertToDate("12/31/2026", value, "dd/MM/yyyy"))
    End Sub

End Class
