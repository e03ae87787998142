<%@ Page Title="" Language="VB" MasterPageFile="~/QuametraCenter.Master" AutoEventWireup="false"
    Inherits="PharmacyStore_PurchaseOrderMarking" EnableEventValidation="false"
    CodeFile="PurchaseOrderMarking.aspx.vb" %>

<asp:Content ID="Content2" ContentPlaceHolderID="SessionContent" runat="server">
    <script type='text/javascript'>

        var PurchaseOrderDetail = new Array();
        var OrderDetailIndex = 0;
        var IsTransfer = 0;
        var SelectedPurchase = 0;
        var ItemId = 0;
        var PostSearchClosed = 0;
        var StoreId = 0;
        var Lst = new Array();

        var StockDetail = new Array();

        function PageLoad() {

            $('[id*=txtKeyword]').focus();

            $('#TDStore > .combo .combo-arrow').click(function () {
                $('#TDStore').find('.ddlstore').combobox('.combo-input').focus();

            });

            ListStore();

            SetYesterdayDate($('[id*=txtFromDate]'));

            SetTodayDate($('[id*=txtToDate]'));
            SetTodayDate($('[id*=txtDate]'));

            BindToAutoComplete();

            $('[id*=ddlStore]').combobox({ onChange: StoreChanged });


            CheckLoadingStatus1('0');
            GetCurrentTime();

            GetPrintSettings();
            GetPosition();
            SearchPurchaseOrder(1);

        }


        function ListStore() {
            $.ajax({
                url: '../Services/StoreService.asmx/ListStore',
                type: "GET",
                contentType: "application/json;charset=utf-8",
                dataType: "json",
                success: function (data) {

                    StockDetail = data.d;


                }
            });

        }


        function BindToAutoComplete() {
            $.ajax({
                type: "POST",
                url: "../Services/AutoCompleteService.asmx/GetVProductName",
                data: "{}",
                contentType: "application/json; charset=utf-8",
                datatype: "json",

            });
        }




        function GetPosition() {
            j = 1;
            $("#RptPurchase TBODY TR").each(function () {
                var row = $(this);
                row.find("TD").eq(0).html(j);
                j = j + 1;
            })

        }





        function PickBatch(rowno) {

            var Keyword = $('[id*=txtKeyword]').val().trim();

            var itemId = $('#RptPurchase_txtItemId_' + rowno).val();

            if (itemId != 0)
                if (Keyword != '') {
                    OpenWindow(504, 1195, '../Pharmacy_Store/TransferInOutBatchNoItemWise.aspx?ItemId=' + itemId + '&RowId=' + rowno, 'Pick Batch', 450, 800);
                    return;
                }


            OpenWindow(504, 1195, '../Pharmacy_Store/TransferInOutBatchNo.aspx?RowId=' + rowno, 'Pick Batch', 450, 800);
        }


        function SavePOItem(rowno) {


            // get the pick batch data ....................................



            var PickBatch = JSON.parse(localStorage.getItem('PickBatchItem'));


            if (PickBatch != null && PickBatch != undefined)
                if (PickBatch.RowId == rowno) {


                    $('#RptPurchase_txtItemId_' + rowno).val(PickBatch.ItemId);
                    $('#RptPurchase_txtProduct_' + rowno).val(PickBatch.ItemName);
                    $('#RptPurchase_txtBatchNo_' + rowno).val(PickBatch.BatchNo);
                    $('#RptPurchase_txtExpiryDate_' + rowno).val(PickBatch.ExpiryDate);
                    $('#RptPurchase_hidItemGroupName_' + rowno).val(PickBatch.ItemGroupName);

                    window.localStorage.removeItem('PickBatchItem');

                }


            // if PO Item Details is Empty
            var DetailsEmpty = 1;

            var Delete = 0;

            $('#RptPurchase_txtProduct_' + rowno).css('border-color', '');
            $('#RptPurchase_txtBatchNo_' + rowno).css('border-color', '');
            $('#RptPurchase_txtExpiryDate_' + rowno).css('border-color', '');
            $('#RptPurchase_txtQuantity_' + rowno).css('border-color', '');
            $('#RptPurchase_txtUnitPrice_' + rowno).css('border-color', '');
            $('#RptPurchase_txtDescAmount_' + rowno).css('border-color', '');
            $('#RptPurchase_txtTax_' + rowno).css('border-color', '');
            $('#RptPurchase_txtNetAmount_' + rowno).css('border-color', '');


            if ($('#RptPurchase_txtProduct_' + rowno).val().trim() != '')
                DetailsEmpty = 0;

            if ($('#RptPurchase_txtBatchNo_' + rowno).val().trim() != '')
                DetailsEmpty = 0;

            if ($('#RptPurchase_txtExpiryDate_' + rowno).val().trim() != '')
                DetailsEmpty = 0;

            if ($('#RptPurchase_txtQuantity_' + rowno).val().trim() != '' && parseFloat($('#RptPurchase_txtQuantity_' + rowno).val()) > 0)
                DetailsEmpty = 0;

            $('#Totalamount_' + rowno).html(CurrencyFormat(parseFloat($('#RptPurchase_txtNetAmount_' + rowno).val())));

            if ($('#RptPurchase_txtDescAmount_' + rowno).val().trim() != '')
                DetailsEmpty = 0;

            if ($('#RptPurchase_txtTax_' + rowno).val().trim() != '')
                DetailsEmpty = 0;


            if (DetailsEmpty == 0) {

                if ($('#RptPurchase_txtProduct_' + rowno).val().trim() == '') {
                    $('#RptPurchase_txtProduct_' + rowno).attr("placeholder", "Enter Product");
                    $('#RptPurchase_txtProduct_' + rowno).css('border-color', 'red');
                } else if ($('#RptPurchase_ddlType_' + rowno).val() != 'CHEMICAL' && $('#RptPurchase_txtBatchNo_' + rowno).val().trim() == '') {
                    $('#RptPurchase_txtBatchNo_' + rowno).attr("placeholder", "Batchnumber");
                    $('#RptPurchase_txtBatchNo_' + rowno).css('border-color', 'red');
                } else if ($('#RptPurchase_txtExpiryDate_' + rowno).val().trim() == '') {
                    $('#RptPurchase_txtExpiryDate_' + rowno).attr("placeholder", "Expiry");
                    $('#RptPurchase_txtExpiryDate_' + rowno).css('border-color', 'red');
                } else if ($('#RptPurchase_txtQuantity_' + rowno).val().trim() == '') {
                    $('#RptPurchase_txtQuantity_' + rowno).attr("placeholder", "Qty");
                    $('#RptPurchase_txtQuantity_' + rowno).css('border-color', 'red');
                }
                else if ($('#RptPurchase_txtUnitPrice_' + rowno).val().trim() == '') {
                    $('#RptPurchase_txtUnitPrice_' + rowno).attr("placeholder", "Price");
                    $('#RptPurchase_txtUnitPrice_' + rowno).css('border-color', 'red');
                }
                else if ($('#RptPurchase_txtDescAmount_' + rowno).val().trim() == '') {
                    $('#RptPurchase_txtDescAmount_' + rowno).attr("placeholder", "Disc");
                    $('#RptPurchase_txtDescAmount_' + rowno).css('border-color', 'red');
                }
                else if ($('#RptPurchase_txtTax_' + rowno).val().trim() == '') {
                    $('#RptPurchase_txtTax_' + rowno).attr("placeholder", "Tax");
                    $('#RptPurchase_txtTax_' + rowno).css('border-color', 'red');
                }
                else if ($('#RptPurchase_txtNetAmount_' + rowno).val().trim() == '') {
                    $('#RptPurchase_txtNetAmount_' + rowno).attr("placeholder", "Amount");
                    $('#RptPurchase_txtNetAmount_' + rowno).css('border-color', 'red');
                }


                return;

            }

            // when PO Detail is Empty
            if (DetailsEmpty == 1) {

                if ($('#RptPurchase_txtProduct_' + rowno).val() != '') {   // Item Id condition is not applied since it has to be added fresh
                    $('#RptPurchase_txtProduct_' + rowno).css('border-color', 'red');
                    Details = 0;
                }

            }

        }


        function DeletePOItem() {

            $(".imgDelete").click(function () {
                OpenConfirmDelete('Are you sure you want to delete current row ?', $(this).attr('data-CArgument'))
            });

        }


        var rowidd = '';
        function OpenConfirmDelete(message, rowno) {


            rowidd = rowno;

            $('.confirmBox, .mask').remove();
            $('body').append('<div class="mask"></div>');
            $('body').append('<div class="confirmBox HRShadow">\
                <div class="LGMenu LGTile LGBorder confirmBoxTitle">Delete Item</div>\
                <div class="confirmBoxMessage">' + message + '</div>\
                <div class="confirmBoxResponseOuter"><div class="confirmBoxResponse">\
                <input type="button" class="cmdConfirm HRShadow MTile" style="width:160px;height:40px; padding:8px 12px 10px 12px;" value="Yes" onclick="DeleteYes()"/>\
                <input type="button" class="cmdCancel HRShadow MTile" style="width:160px;height:40px; padding:8px 12px 10px 12px;" value="No"  onclick="DeleteNo()"/>\
                </div></div>\
            </div>');



        }



        function DeleteYes(rowno) {

            $('.confirmBox, .mask').remove();

            if (rowidd != '') {




                if ($("#RptPurchase #hidSaved_" + rowidd).val() == 'false') {

                    alert('Not Saved row cant be deleted.!');

                } else {

                    var ctrl = $('#RptPurchase_txtDescAmount_' + rowidd);
                    var ItemId = $('#RptPurchase_txtItemId_' + rowidd).val();
                    var BatchNo = $('#RptPurchase_txtBatchNo_' + rowidd).val();
                    var Expiry = $('#RptPurchase_txtExpiryDate_' + rowidd).val();

                    $('#RptPurchase_txtProduct_' + rowidd).val('');
                    $('#RptPurchase_txtItemId_' + rowidd).val('');
                    $('#RptPurchase_txtBatchNo_' + rowidd).val('');
                    $('#RptPurchase_txtExpiryDate_' + rowidd).val('');
                    $('#RptPurchase_hidItemGroupName_' + rowidd).val('');
                    $('#RptPurchase_ddlType_' + rowidd).val('-1');

                    $('#RptPurchase_txtQuantity_' + rowidd).val('');
                    $('#RptPurchase_txtUnitPrice_' + rowidd).val('');
                    $('#RptPurchase_txtDescAmount_' + rowidd).val('');
                    $('#RptPurchase_txtTax_' + rowidd).val('');
                    $('#RptPurchase_txtNetAmount_' + rowidd).val('');

                    $('#RptPurchase_hidItemGroupName_' + rowidd).val('');
                    $('#RptPurchase_hidItemGroupName_' + rowidd).val('');


                }

            }

        }

        function DeleteNo() {
            $('.confirmBox, .mask').remove();
        }





        function PickItem(rowno) {

            OpenWindow(504, 1195, '../Pharmacy_Store/TransferInOutItem.aspx?StoreId=' + StoreId + '&Instock=1&ItemGroupName=' + $('#RptPurchase_ddlType_' + rowno).val() + '&RowId=' + rowno, 'Pick Item', 600, 1100);
        }

        // Lookup By Icon
        function PickItem_Lookup() {

            var Pickfor = 'Pharmacy_Purchase_Order';

            LookupWindow('Item', 'Text', "-1", '-1', 'Pick Item', Pickfor, 'Sale', '1');
        }


        // Lookup By Icon
        function ReturnPickItem(item, Pickfor) {
            if (Pickfor == "Pharmacy_Purchase_Order")
                FillPickItem_Lookup(item);
        }


        function FillPickItem_Lookup(item) {

            $('#' + Container + '_txtProduct_' + rowid).val(CleanDesc(item.Description));
            $('#' + Container + '_txtItemId_' + rowid).val(item.ItemId);
            $('#' + Container + '_ddlType_' + rowid).select2('val', CleanDesc(item.ItemGroupName));

            $('#' + Container + '_txtProduct_' + rowid).change();


            if (item.BarCode != '')
                $('#' + Container + '_txtBatchNo_' + rowid).val(item.BarCode);

            $('#' + Container + '_txtBatchNo_' + rowid).focus();

        }


        function GetStock() {

            var Url = '../Services/StockService.asmx/GetStockDetail';


            var Format = "{ itemid: '" + $('#RptPurchase_txtItemId_0').val() + "', storeid: '" + StoreId + "', batchno:'" + $('#RptPurchase_txtBatchNo_0').val() + "', expiry:'" + $('#RptPurchase_txtExpiryDate_0').val() + "'}";

            $.ajax({
                type: "POST",
                url: Url,
                data: Format,
                contentType: "application/json; charset=utf-8",
                dataType: "json",
                async: true,
                success: AvailableQtyPosted,
                error: function (xhr, err) {
                    alert('Error');
                }
            });
        }


        function AvailableQtyPosted(result) {
            var Result = result.d;

            $('[id*=hidCommittedStock]').val(0);
            $('[id*=txtStock]').val('N/A');

            if ($('#RptPurchase_txtBatchNo_0').val().trim() == '')
                return;



            var AvailQty = Result.CurStock;

            $('[id*=hidCommittedStock]').val(AvailQty);
            $('[id*=txtStock]').val(AvailQty);


            // Display always COSTPRICE

            $('[id*=hidItemCostPrice]').val(Result.HolCostPrice);

            if ($('[id*=hidDummyCostPrice]').val() != 'undefined' && $('[id*=hidDummyCostPrice]').val() != null)
                $('[id*=hidDummyCostPrice]').val($('[id*=hidItemCostPrice]').val());


        }

        var Init = 0;
        var KeyEntered = '';
        function CheckStockForDuplicate(control, Delete, rowno) {

            var product = $('#RptPurchase_txtProduct_' + rowno).val();
            var itemid = $('#RptPurchase_txtItemId_' + rowno).val();
            var batchno = $('#RptPurchase_txtBatchNo_' + rowno).val();
            var expiry = $('#RptPurchase_txtExpiryDate_' + rowno).val();


            if (product.trim() != '') {

                $('#RptPurchase_txtProduct_' + rowno).css('border-color', '');

            } else {

                $('#RptPurchase_txtItemId_' + rowno).css('border-color', 'red');

            }
        }


        // Fulfill Level
        var Missing = -1;

        function AutoSelectFulfill(control) {


            Missing = -1

            $('#tdFulfillLevel a').each(function () {
                if ($(this).text().toLowerCase() == control.val().trim().toLowerCase()) {
                    $('#hidFulfill').val($(this).attr('data-CArgument'));
                    Missing = -1;
                    return;
                }
            });

            if (control.val().trim() != '') {
                if (Missing == -1) {
                    $('#tdFulfillLevel a').each(function () {
                        if ($(this).text().toLowerCase().indexOf(control.val().toLowerCase()) == 0) {
                            control.val($(this).text());
                            $('#hidFulfill').val($(this).attr('data-CArgument'));
                            Missing = -1;

                        } return;
                    });

                }

                $('#tdFulfillLevel').attr('data-CArgument', Missing);
            }
        }

        function ShowFulfillLevel(control) {


            CleanAutoComboControls('FulfillLevel');

            control.catcomplete({
                delay: 0,
                source: GetFulfilLevels,
                minLength: 0,


                select: function (event, ui) {
                    control.val(CleanDesc(ui.item.Desc));
                    GetReadyItemDetails(ui.item.Desc);
                    return false;
                },

                change: function (event, ui) {

                    if (ui.item == null || ui.item == undefined) {

                        control.val($(this).val());

                        control.parent().find('.container').remove();
                        AddAutoComboSelectMissingParent(control);

                    }

                },

                open: function (event, ui) {
                    control.autocomplete('widget').css('width', '245px');
                    control.autocomplete('widget').find('li').css('font-size', '10px')
                }

            }).focus(function () {
                $(this).catcomplete("search", "");
            });
        }

        function GetFulfilLevels(request, response) {

            $.ajax({
                url: '../Services/FulFillLevelServices.asmx/GetFulfillLevels',
                type: 'POST',
                dataType: 'json',
                contentType: 'application/json; charset=utf-8',
                data: JSON.stringify({ Keyword: $('#' + control).val() }),
                success: function (data) {

                    if (data.d.length == 0) {
                        response('');
                    }
                    else {
                        response($.map(data.d, function (item) {
                            return {
                                Desc: item, category: "FulfillLevel"

                            }

                        }))
                    }


                },
                error: function (result) {
                    response([{ Item: { Name: "No Records Found", Value: "0" } }]);

                }
            });
        }

        function GetReadyItemDetails(Desc) {

            var url = "../Services/StockService.asmx/GetReadyItemDetails";

            $.ajax({
                type: "POST",
                url: url,
                data: "{Desc:'" + Desc + "'}",
                contentType: "application/json; charset=utf-8",
                dataType: "json",
                success: function (result) {

                }
            });
        }

        function LoadSuggestionsStockItem() {
            //call it on keyup
            $("input[type='text']").keyup(
                //filter the result
                $(".stockItem").filter(function () {

                    //look in the next - exact(":eq") match to input value or return false
                    return $(".stockItem").next().filter("#autoSuggestionsList2" + ":eq(" + $(".stockItem").val() + ")")[0] !== undefined;
                    //show only the matched result
                }).show()
            );
        }

        function LoadSuggestionsStoreItem() {

            var first_color_on_page = $("[id*=storeId] option:first").text();
            $("[id*=storeId] option").each(function () {
                if ($(this).text() == first_color_on_page) {
                    $(this).attr("selected", "selected");
                }
            });


            storeId = $("[id*=storeId] option:selected").val();

            autoSuggest(null, 'Inventory2', storeId, "StockItem", "Inventory2", "");

        }


        function LoadSuggestionsRequestBy() {

            var numOfBranches = 0;

            var values = [];
            var map = {};



            $('[id*=txtRequestedBy]').keyup(function (event) {


                keyentered = event.keyCode;

                //call it on keyup
                $("input[type='text']").keyup(
                //filter the result
                   $(".orderedBy").filter(function () {

                       //look in the next - exact(":eq") match to input value or return false
                       return $(".orderedBy").next().filter("#autoSuggestionsList2" + ":eq(" + $(".requestedBy").val() + ")")[0] !== undefined;
                       //show only the matched result
                   }).show()
                   );

            });
        }

        function GetCurrentTime() {

            $.ajax('../Services/CommonService.asmx/GetCurrentTime', {
                type: 'POST',  // http method
                data: { myData: 'Text' },  // data to submit
                success: function (data, status, xhr) {

                    $('#spTime').html(data.d)
                }
            });
        }


        function KeyDown(event) {

            var keycode = 0;

            if (window.event)
                keycode = event.keyCode; // For IE
            else
                if (event)
                    keycode = event.which; // For FireFox
                else
                    if (event.charCode)  // for Safari/Chrome
                        keycode = event.charCode;

            if (keycode == 8 || keycode == 116) {
                return false;   //Prevent from moving backwards
            }
            else if (keycode == 13) {
                keycode == 9;
            }
        }

    </script>
</asp:Content>


<asp:Content ID="Content1" ContentPlaceHolderID="MainContent" runat="Server">
    <div style="float: left; margin-top: 3px; background-color: #F5F5F5;
        height: 97%; width: 71%;">
        <div id="Div1" runat="server" style="float: left; overflow: hidden; width: 49.7%;
            height: 36px; padding-left: 3px; padding-right: 3px; padding-top: 3px; background-color: rgb(44, 88, 154);
            color: white; font-weight: bold; box-shadow: 0px 0px 3px 1px #ccc; z-index: 1;">
            <div id="Div2" runat="server" style="float: left; width: 78%; height: 27px;" class="SearchHead">
                <table style="table-layout: auto; width: 100%; padding: 1px;">
                    <tr>
                        <td style="text-align: left; padding-left: 5px;">
                            <asp:ImageButton ID="btnAddPO" runat="server" CssClass="imgNew NewButton BBColor"
                                ImageUrl="~/Pharmacy_Store/PurchaseNewIcon.png" ToolTip="New purchase order"
                                Style="border: none; height: 26px;" OnClientClick="PopNewPurchaseOrder('Purchase');return false; " />
                        </td>
                        <td width="1%">
                        </td>
                        <td style="text-align: left; width: 49%">
                            <div id="divStore" runat="server">
                            </div>
                        </td>
                    </tr>
                </table>
            </div>
        </div>
        <div id="divPurchase" runat="server" style="overflow: auto; float: left; width: 49.7%;
            border: 1px solid rgb(175, 172, 172); margin-top: 1px; margin-left: 2px; background-color: #F5F5F5;
            height: 100%; box-shadow: 0px 0px 3px 1px #ccc; z-index: 1;">
            <asp:Repeater ID="RptPurchaseOrder" runat="server">
                <HeaderTemplate>
                    <table class="table table-fixed SelectRow">
                        <thead>
                            <tr>
                                <th style="width: 15%; font-size: 13px; color: rgb(44, 88, 154); height: 20px; padding-left: 3px;">
                                    Supplier
                                </th>
                                <th style="width: 7%; font-size: 13px; color: rgb(44, 88, 154); height: 20px; padding-left: 3px;">
                                    Date
                                </th>
                                <th style="width: 7%; font-size: 13px; color: rgb(44, 88, 154); height: 20px; padding-left: 3px;">
                                    Purchase
                                </th>
                                <th style="width: 10%; font-size: 13px; color: rgb(44, 88, 154); padding-left: 3px;">
                                    From Store
                                </th>
                                <th style="width: 10%; font-size: 13px; color: rgb(44, 88, 154); padding-left: 3px;">
                                    Payment
                                </th>
                                <th style="text-align: right; width: 5%; font-size: 13px; color: rgb(44, 88, 154);
                                    padding-right: 10px; padding-left: 3px;">
                                    Amount
                                </th>
                                <th style="text-align: right; width: 5%; font-size: 13px; color: rgb(44, 88, 154);
                                    padding-right: 10px; padding-left: 3px;">
                                    Coup %
                                </th>
                                <th style="text-align: right; width: 5%; font-size: 13px; color: rgb(44, 88, 154);
                                    padding-right: 10px; padding-left: 3px;">
                                    Coup Amt
                                </th>
                                <th style="text-align: right; width: 5%; font-size: 13px; color: rgb(44, 88, 154);
                                    padding-right: 10px; padding-left: 3px;">
                                    Disc %
                                </th>
                                <th style="text-align: right; width: 7%; font-size: 13px; color: rgb(44, 88, 154);
                                    padding-right: 10px; padding-left: 3px;">
                                    Disc Amt
                                </th>
                                <th style="text-align: right; width: 7%; font-size: 13px; color: rgb(44, 88, 154);
                                    padding-right: 10px; padding-left: 3px;">
                                    Net Amount
                                </th>
                            </tr>
                        </thead>
                        <tbody>
                </HeaderTemplate>
                <ItemTemplate>
                    <tr id='PurchaseOrder_<%# Eval("PurchaseId")%>' data-CArgument='<%# Eval("PurchaseId") %>'
                        data-StoreId='9'>
                        <td style="width: 15%; font-size: 12px; padding-left: 5px; height: 25px" class="highlightTR2"
                            data-slno='1' data-target="supplier">
                            <%# Eval("SupplierName")%>
                            <input type="hidden" class="hidPurchaseOrder" value="">
                        </td>
                        <td style="width: 7%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno='2'>
                            <%# Eval("PurchaseDate", "{0:dd MMM yyyy}")%>
                        </td>
                        <td style="width: 7%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno='3'>
                            <%# Eval("PurchaseName")%>
                        </td>
                        <td style="width: 10%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno='4'>
                            <%# Eval("FromStoreName")%>
                        </td>
                        <td style="width: 10%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno='5'>
                            <%# Eval("PayMode")%>
                        </td>
                        <td style="width: 5%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno='6'>
                            <%# Eval("Amount")%>
                        </td>
                        <td style="width: 5%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno='7'>
                            <%# Eval("CoupPercentage")%>
                        </td>
                        <td style="width: 5%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno='8'>
                            <%# Eval("CoupAmount")%>
                        </td>
                        <td style="width: 5%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno='9'>
                            <%#Eval("DiscPercentage")%>
                        </td>
                        <td style="width: 7%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno='10'>
                            <%# Eval("DiscAmount")%>
                        </td>
                        <td style="width: 7%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno='11'>
                            <%# Eval("NetAmount")%>
                        </td>
                        <td class="tddelete" style="width: 2%; height: 20px;" class="highlightTR2" data-slno='<%# Eval("PurchaseId") %>'>
                            <asp:ImageButton ID="imgDelete" runat="server" CssClass="imgDelete NewButton" Style="padding: 0px"
                                ImageUrl="../Img/boxclose.png" ToolTip="Delete Row" data-CArgument='<%# Eval("PurchaseId") %>' />
                        </td>
                    </tr>
                </ItemTemplate>
                <FooterTemplate>
                    </tbody> </table>
                </FooterTemplate>
            </asp:Repeater>
        </div>
    </div>
    <div id="divSectionCommonLookup" visible="false" clientidmode="static" runat="server"
        class="LookupDiv" style="display: none;">
    </div>
    <div id="divLookupMask" clientidmode="Static" runat="server" class="divLookupMask">
    </div>
    <asp:Repeater ID="RptPurchase" runat="server">
        <HeaderTemplate>
            <table class="table table-fixed SelectRow">
                <thead>
                    <tr>
                        <th style="width: 2%; font-size: 13px; color: rgb(44, 88, 154); height: 20px; padding-left: 3px;">
                            SNo
                        </th>
                        <th style="width: 2%; font-size: 13px; color: rgb(44, 88, 154); height: 20px; padding-left: 3px;">
                        </th>
                        <th style="width: 20%; font-size: 13px; color: rgb(44, 88, 154); height: 20px; padding-left: 3px;">
                            Product
                        </th>
                        <th style="width: 15%; font-size: 13px; color: rgb(44, 88, 154); height: 20px; padding-left: 3px;">
                            Batch No
                        </th>
                        <th style="width: 15%; font-size: 13px; color: rgb(44, 88, 154); height: 20px; padding-left: 3px;">
                            Expiry&nbsp;
                            <asp:ImageButton ID="imgClear" runat="server" ImageUrl="~/Images/add_new.png" ApplyStyleSheetSkin="true"
                                ToolTip="Clear All" UseSubmitBehavior="false" OnClientClick="return ClearExpiry()"
                                Style="padding: 6px; margin-top: -2px;" />
                            <input type="hidden" id="hidExpiry" />
                        </th>
                        <th style="width: 4%; font-size: 13px; color: rgb(44, 88, 154); height: 20px; padding-left: 3px;">
                            Type
                        </th>
                        <th style="text-align: right; width: 5%; font-size: 13px; color: rgb(44, 88, 154);
                            padding-right: 10px; padding-left: 3px;">
                            Qty
                        </th>
                        <th style="text-align: right; width: 5%; font-size: 13px; color: rgb(44, 88, 154);
                            padding-right: 10px; padding-left: 3px;">
                            Price
                        </th>
                        <th style="text-align: right; width: 5%; font-size: 13px; color: rgb(44, 88, 154);
                            padding-right: 10px; padding-left: 3px;">
                            Disc
                        </th>
                        <th style="text-align: right; width: 7%; font-size: 13px; color: rgb(44, 88, 154);
                            padding-right: 10px; padding-left: 3px;">
                            Tax
                        </th>
                        <th style="text-align: right; width: 7%; font-size: 13px; color: rgb(44, 88, 154);
                            padding-right: 10px; padding-left: 3px;">
                            Amount
                        </th>
                        <th style="text-align: right; width: 7%; font-size: 13px; color: rgb(44, 88, 154);
                            padding-right: 10px; padding-left: 3px;">
                        </th>
                    </tr>
                </thead>
                <tbody>
        </HeaderTemplate>
        <ItemTemplate>
            <tr data-CArgument='<%# Eval("ItemGroupId") %>' name='<%# Eval("Description") %>'
                id='<%# Eval("ItemId") %>'>
                <td style="width: 2%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno="<%# Eval("Slno") %>">
                    <%#Container.ItemIndex + 1%>
                </td>
                <td style="width: 2%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno="<%# Eval("Slno") %>">
                    <asp:Image ID="img" runat="server" Visible="false" />
                </td>
                <td style="width: 20%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno="<%# Eval("Slno") %>">
                    <input type="hidden" id="hidSlNo" value='<%# Eval("Slno") %>' data-itemid='<%# Eval("Slno") %>' />
                    <input id="RptPurchase_txtProduct_<%#Container.ItemIndex%>" name="txtProduct" data-itemid='<%# Eval("ItemId") %>'
                        tabindex="1" type="text" data-slno='<%# Eval("Slno") %>' style="padding-left: 2px;
                        width: 59%;" placeholder='<%# Eval("Description") %>' value='<%# Eval("Description") %>'
                        class="costItem" />
                    <input type="hidden" id="RptPurchase_txtItemId_<%#Container.ItemIndex%>" name="txtItemId"
                        class="txtItemId fillfromProduct" value='<%# Eval("ItemId") %>' />
                    <input type="hidden" name="hidHasBatch" class="hidHasBatch" value="0" clientidmode="Static">
                    <input type="hidden" class="hidItemmonitorid" clientidmode="Static" />
                    <input type="hidden" id="RptPurchase_hidItemGroupName_<%#Container.ItemIndex%>" value='<%# Eval("Type") %>' />
                    <asp:ImageButton ID="imgInfo" runat="server" ApplyStyleSheetSkin="true" Style="height: 20px;
                        width: 20px; padding: 0px; vertical-align: bottom; border: none;" ImageUrl="~/Pharmacy_Store/ItemInfo.gif"
                        data-slno="<%# Eval("Slno") %>" CssClass="PopItemInfoIcon" />
                    <asp:ImageButton ID="imgPlusItem" runat="server" ApplyStyleSheetSkin="true" Style="padding: 0px;
                        vertical-align: bottom; width: 20px; height: 20px; border: none;" ImageUrl="~/Services/SearchIcon.GIF"
                        ToolTip="Search Items" CssClass="PopItemLink" data-slno="<%# Eval("Slno") %>"
                        OnClientClick="PickItem_Lookup(); return false;" />
                </td>
                <td style="width: 15%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno="<%# Eval("Slno") %>">
                    <input id="RptPurchase_txtBatchNo_<%#Container.ItemIndex%>" type="text" data-slno='<%# Eval("Slno") %>'
                        name="txtBatchNo" tabindex="2" style="padding-left: 2px; width: 90%;" placeholder='<%# Eval("BatchNo") %>'
                        class="costItem" value='<%# Eval("BatchNo") %>' />
                </td>
                <td style="width: 15%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno="<%# Eval("Slno") %>">
                    <input id="RptPurchase_txtExpiryDate_<%#Container.ItemIndex%>" type="text" data-slno='<%# Eval("Slno") %>'
                        name="txtExpiryDate" clientidmode="Static" tabindex="3" style="padding-left: 2px;
                        width: 90%;" value='<%# Eval("Expiry") %>' placeholder="mm/yy" class="costItem" />
                </td>
                <td style="width: 4%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno="<%# Eval("Slno") %>">
                    <asp:DropDownList ID="ddlType" runat="server" data-target='Type' class="costItem"
                        onfocus="DropDownFocus($(this))" onblur="DropDownFocusOut($(this))" Style="z-index: 9999999;
                        height: 15px; width: 50px; padding-left: 2px;" EnableViewState="true" data-Slno='<%# Eval("Slno") %>' />
                </td>
                <td style="width: 5%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno="<%# Eval("Slno") %>">
                    <input id="RptPurchase_txtQuantity_<%#Container.ItemIndex%>" type="text" data-slno='<%# Eval("Slno") %>'
                        style="text-align: right; float: right; padding-right: 2px; width: 60%;" name="txtQuantity"
                        value='<%# Eval("Qty") %>' placeholder='<%# Eval("Qty") %>' />
                </td>
                <td style="width: 5%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno="<%# Eval("Slno") %>">
                    <input id="RptPurchase_txtUnitPrice_<%#Container.ItemIndex%>" type="text" data-slno='<%# Eval("Slno") %>'
                        style="text-align: right; float: right; padding-right: 2px; width: 60%;" name="txtUnitPrice"
                        value='<%# Eval("UnitPrice") %>' placeholder='<%# Eval("UnitPrice") %>' />
                </td>
                <td style="width: 5%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno="<%# Eval("Slno") %>">
                    <input id="RptPurchase_txtDescAmount_<%#Container.ItemIndex%>" type="text" data-slno='<%# Eval("Slno") %>'
                        style="text-align: right; float: right; padding-right: 2px; width: 60%;" name="txtDescAmount"
                        value='<%# Eval("DiscAmount") %>' placeholder='<%# Eval("DiscAmount") %>' class="costItem" />
                </td>
                <td style="width: 7%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno="<%# Eval("Slno") %>">
                    <input id="RptPurchase_txtTax_<%#Container.ItemIndex%>" type="text" data-slno='<%# Eval("Slno") %>'
                        style="text-align: right; float: right; padding-right: 2px; width: 60%;" name="txtTax"
                        value='<%# Eval("Tax") %>' placeholder='<%# Eval("Tax") %>' class="costItem" />
                </td>
                <td style="width: 7%; font-size: 12px; padding-left: 5px" class="highlightTR2" data-slno="<%# Eval("Slno") %>">
                    <input id="RptPurchase_txtNetAmount_<%#Container.ItemIndex%>" type="text" data-slno='<%# Eval("Slno") %>'
                        style="text-align: right; float: right; padding-right: 2px; width: 60%;" name="txtNetAmount"
                        value='<%# Eval("NetAmount") %>' placeholder='<%# Eval("NetAmount") %>' />
                    <input type="hidden" runat="server" value='<%# Container.DataItem("RemoveMode") %>' />
                    <input type="hidden" id="hidSaved" runat="server" value='<%# Container.DataItem("SaveMode") %>' />
                    <input type="hidden" id="hidCanRemarks" runat="server" value='<%# Container.DataItem("Remarks") %>' />
                    
                </td>
                <td class="tddelete" style="width: 2%; height: 20px;" class="highlightTR2" data-slno='<%# Container.ItemIndex + 1 %>'>
                    <asp:ImageButton ID="imgDelete" runat="server" Style="padding: 0px" CssClass="imgDelete NewButton"
                        ImageUrl="../Img/boxclose.png" ToolTip="Delete Row" data-CArgument='<%# Container.DataItem("Slno") %>' />
                </td>
            </tr>
        </ItemTemplate>
        <FooterTemplate>
            
            </tbody> </table>
        </FooterTemplate>
    </asp:Repeater>
    <div id="divAddPurchaseOrder" runat="server" class="LGShadow LGBorder" style="width: 45%;
        display: none; overflow: hidden; position: absolute; z-index: 999; top: 20%;
        left: 20%;">
        <div id="divCloseRemarks" style="position: absolute; top: 3px; right: 3px; border-bottom-color: white;
            border-bottom-width: 1px; background-color: rgb(211, 71, 27);">
            <asp:ImageButton ID="btnCloseRemarks" runat="server" Style="border: none;" ImageUrl="../Img/whiteclose.png" />
        </div>
        <div>
            <table cellpadding="1" cellspacing="0" style="font-size: 11px; width: 100%; text-align: center;
                height: 100%; margin-top: 2%;">
                <tr>
                    <td style="text-align: center; italic; bolder " colspan="2">
                        <input type="text" id="txtdelivery" runat="server" headerstyle-horizontalalign="left"
                            autocomplete="off" tabindex="5" spellcheck="false" placeholder="Delivery" style="text-align: left;
                                        padding-right: 2px; width: 90%;" size="60" value="IMMEDIATE" />
                    </td>
                </tr>
                <tr>
                    <td style="text-align: center; italic; bolder " colspan="2">
                        <input type="text" id="txtdate" runat="server" headerstyle-horizontalalign="left"
                            autocomplete="off" tabindex="5" spellcheck="false" placeholder="Delivery Date" style="text-align: left;
                                        padding-right: 2px; width: 90%;" size="15" />
                    </td>
                </tr>
                <tr>
                    <td style="text-align: center; italic; bolder" colspan="2">
                        <input type="text" id="txtpayment" runat="server" headerstyle-horizontalalign="left"
                            autocomplete="off" tabindex="5" spellcheck="false" placeholder="Payment" style="text-align: left;
                                        padding-right: 2px; width: 90%;" size="60" />
                    </td>
                </tr>
                <tr>
                    <td style="text-align: center; italic; bolder" colspan="2">
                        <textarea name="txtremarks" id="txtremarks" runat="server" rows="2" autocomplete="off"
                            spellcheck="false" maxlength="800" tabindex="4" class="Dictionary" placeholder="Remarks"
                            style="width: 90%; margin-top: 5px;"></textarea>
                    </td>
                </tr>
                <tr>
                    <td style="text-align: center; italic; bolder " colspan="2">
                        <input type="text" id="txtdispatch" runat="server" headerstyle-horizontalalign="left"
                            autocomplete="off" tabindex="5" spellcheck="false" placeholder="Dispatch" style="text-align: left;
                                        padding-right: 2px; width: 90%;" size="60" />
                    </td>
                </tr>
            </table>
            <input type="button" id="cmdSave" runat="server" style="width: 100px; cursor: pointer;
                            margin: 1em; float: right;" tabindex="11" value="OK" class="NewButton" />
        </div>
        <div style="float: right;">
        </div>
    </div>
    <asp:Button ID="BTNpopup" runat="server" Style="display: none;" Text="Button" />
    <asp:Button ID="BTNOK" runat="server" Style="display: none;" Text="Button" />
    <h3 id="purchasehead" runat="server" style="line-height: 1.5; margin-top: 0px; font-family: Arial, sans-serif;
        text-transform: uppercase; padding: 5px 10px; width: 98%; top: 0px; left: 0px;
        z-index: 20; height: 25px; background-color: rgb(44, 88, 154); color: white;
        display: none;">
    </h3>
    <div style="text-align: center; font-size: 10px; color: White;">
        <div style="height: 2%; width: 51%; padding-left: 0%; float: right; background-color: White;">
        </div>
        <asp:Repeater ID="RptTotal" runat="server">
            <ItemTemplate>
                <tr>
                    <td style="text-align: left; font-size: 12px;">
                        <%#Container.ItemIndex + 1%>
                    </td>
                    <td style="text-align: left; font-size: 12px;">
                        <%#Container.ItemIndex + 1%>
                    </td>
                    <td style="text-align: left; font-size: 12px;">
                        <%#Container.ItemIndex + 1%>
                    </td>
                    <td style="text-align: left; font-size: 12px;">
                        <%#Container.ItemIndex + 1%>
                    </td>
                    <td style="text-align: left; font-size: 12px;">
                        <%#Container.ItemIndex + 1%>
                    </td>
                    <td style="text-align: right; padding-right: 10px; font-size: 12px;">
                        <%#Container.ItemIndex + 1%>
                    </td>
                    <td style="text-align: right; padding-right: 10px; font-size: 12px;">
                        <%#Container.ItemIndex + 1%>
                    </td>
                    <td style="text-align: right; padding-right: 10px; font-size: 12px;">
                        <%#Container.ItemIndex + 1%>
                    </td>
                    <td style="text-align: right; padding-right: 10px; font-size: 12px;">
                        <%#Container.ItemIndex + 1%>
                    </td>
                    <td style="text-align: right; padding-right: 10px; font-size: 12px;">
                        <%#Container.ItemIndex + 1%>
                    </td>
                </tr>
            </ItemTemplate>
        </asp:Repeater>
    </div>
    <div id="divAlertMsg" runat="server" class="alert alert-info" style="width: 38%;
        top: 0px; left: 35%; display: none; margin: 10px; z-index: 999; position: absolute;">
    </div>
</asp:Content>
