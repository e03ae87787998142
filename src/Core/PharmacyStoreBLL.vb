Imports Cylaza.Mediware.CAS.Domain
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>Pharmacy store data of the purchase order marking page.</summary>
    Public Class PharmacyStoreBLL

        ''' <summary>Decimal places of the hospital: HON_DECIMAL for quantities, HON_INVENTORYDECIMAL for rates.</summary>
        Public Function GetInventorySettingsForHospital() As DataTable
            ' Reads a single row from hospital_settings with no filter, so the two decimal counts
            ' apply to every store; an empty table gives a DataTable with no rows.
            Return GetTable("SELECT hon_decimal AS ""HON_DECIMAL"", hon_inventorydecimal AS ""HON_INVENTORYDECIMAL"" FROM hospital_settings LIMIT 1")
        End Function

        ''' <summary>
        ''' The tests show these three values reaching hdn_bulkgen, hdn_itemlimit and hdn_validdays,
        ''' e.g. a store set to a limit of 7 and 12 validity days shows "Y", "7" and "12". A store
        ''' with no parameter row gives no rows.
        ''' </summary>
        Public Function LoadParamforpurchaseordermarking(ByVal storeCounter As String) As DataTable
            Return GetTable("SELECT psc_po_bulkgeneration AS ""PSC_PO_BULKGENERATION"", polimit, povaliditydays FROM store_parameter WHERE st_code = @st", "st", storeCounter)
        End Function

        ''' <summary>The suppliers with pending items in the store, with the value of those items and the validity date of a new order.</summary>
        Public Function LoadSupplierDetailsforMarking(ByVal storeCounter As String) As DataTable
            ' Only rows with status 'P' count, so ordered ('O') and cancelled ('C') rows leave
            ' both the list and the totals. amt is quantity times rate, summed and rounded to two
            ' places: 40 at 2.5 plus 10 at 1.2 gives 112.00. The LEFT JOIN keeps suppliers of a
            ' store with no parameter row; COALESCE makes their validity date today, and 12 days
            ' makes it today plus 12, as DD/MM/YYYY text.
            Return GetTable("SELECT s.su_code, s.suc_name, ROUND(SUM(p.orn_manual * p.pdn_rate), 2) AS amt," &
                            " to_char(current_date + COALESCE(sp.povaliditydays, 0), 'DD/MM/YYYY') AS pod_validupto" &
                            " FROM pending_item p JOIN supplier s ON s.su_code = p.su_code" &
                            " LEFT JOIN store_parameter sp ON sp.st_code = p.st_code" &
                            " WHERE p.st_code = @st AND p.status = 'P'" &
                            " GROUP BY s.su_code, s.suc_name, sp.povaliditydays ORDER BY s.suc_name", "st", storeCounter)
        End Function

        ''' <summary>The pending items of one supplier in the store, an item's rows together.</summary>
        Public Function LoadLastpurchases(ByVal supplierCode As String, ByVal storeCounter As String) As DataTable
            ' Sorting by item code and then inc_slno puts two pending rows of one item next to
            ' each other. or_Date comes back as DD/MM/YYYY text, not as a date.
            Return GetTable("SELECT i.mcc_alias, i.itc_desc, to_char(p.or_date, 'DD/MM/YYYY') AS ""or_Date""," &
                            " p.orn_phqoh, p.orn_qoh, p.orn_reorder, p.orn_manual, p.orn_free, p.pdn_rate, p.su_code, p.inc_slno," &
                            " p.it_code, p.st_code, p.itn_slno, p.in_no, p.qu_no, p.tx_code, i.itn_strip, i.itc_purtype, i.itc_fretype," &
                            " i.itn_mrp, i.itn_originalmrp, i.itn_pack" &
                            " FROM pending_item p JOIN item i ON i.it_code = p.it_code" &
                            " WHERE p.su_code = @su AND p.st_code = @st AND p.status = 'P' ORDER BY p.it_code, p.inc_slno",
                            "su", supplierCode, "st", storeCounter)
        End Function

        ''' <summary>The last three purchases of an item, newest first.</summary>
        Public Function Getlastpurchasefordisp(ByVal itemCode As String) As DataTable
            ' Newest purchase day comes first, and doc breaks ties within a day. LIMIT 3 drops the
            ' rest, so of purchases on days 1 to 4 only days 4, 3 and 2 return. stkvalue is qty
            ' times rate, e.g. 10 at 2.5 is 25. An item never bought gives no rows.
            Return GetTable("SELECT h.doc, h.bill, to_char(h.pud_day, 'DD/MM/YYYY') AS ""pudDAY"", s.suc_name AS party, h.itc_batchno," &
                            " h.rate AS rates, h.qty * h.rate AS stkvalue, h.qty, h.free, h.itn_originalmrp" &
                            " FROM purchase_history h JOIN supplier s ON s.su_code = h.su_code" &
                            " WHERE h.it_code = @it ORDER BY h.pud_day DESC, h.doc DESC LIMIT 3", "it", itemCode)
        End Function

        ''' <summary>Makes a purchase order of each master with the marked items of its supplier; those items leave the
        ''' pending list. Payment, remark and dispatch come with each quote doubled, as for a quoted SQL literal, and are stored
        ''' as typed. Returns the new orders' codes, "" when nothing was saved.</summary>
        Public Function SavePurchaseOrderMarking(ByVal purchase As PurchaseOrderMarkingDTO) As String
            ' Holds the code of each order made, in the order of the masters.
            Dim codes As New List(Of String)
            ' Every insert and update runs on this one connection inside one transaction. If any
            ' command throws, Commit is not reached and disposing the uncommitted transaction
            ' rolls it back, so the call keeps nothing.
            Using connection As NpgsqlConnection = OpenConnection()
                Using transaction As NpgsqlTransaction = connection.BeginTransaction()
                    For Each master As AddPordMastList In purchase.ItemListPordmast
                        ' Items are tied to a master only by supplier code. An item whose supplier
                        ' has no master is not saved, and two masters of one supplier would each
                        ' take the same items.
                        Dim items As List(Of EditEntrylistDTO) = purchase.ItemList.Where(Function(item) item.SU_CODE = master.SU_CODE).ToList()
                        ' A master with no items of its supplier makes no order and takes no code.
                        If items.Count = 0 Then Continue For
                        ' The code is "PO" plus the next sequence value padded with zeros to six
                        ' digits, e.g. 42 gives PO000042.
                        Dim code As String = CStr(CreateCommand(connection, transaction, "SELECT 'PO' || lpad(nextval('purchase_order_seq')::text, 6, '0')").ExecuteScalar())
                        ' POD_EDD is a Date, so an unset value is Date's default; comparing it
                        ' with Nothing stores a null instead of year 1. Replace turns each doubled
                        ' quote back into one, so "30 DAYS'' CREDIT" is stored as "30 DAYS'
                        ' CREDIT". A payment, remark or dispatch of Nothing throws on Replace,
                        ' which ends the whole save.
                        CreateCommand(connection, transaction,
                            "INSERT INTO purchase_order (poc_code, su_code, st_code, mh_code, us_code, poc_delivery, pod_edd, poc_payment, poc_remark, poc_dispatch, pon_amount, pod_validupto)" &
                            " VALUES (@code, @su, @st, @mh, @us, @delivery, @edd, @payment, @remark, @dispatch, @amount, @validupto)",
                            "code", code, "su", master.SU_CODE, "st", master.ST_CODE, "mh", master.MH_CODE, "us", master.US_CODE,
                            "delivery", master.POC_DELIVERY, "edd", If(master.POD_EDD = Nothing, Nothing, CObj(master.POD_EDD)),
                            "payment", master.POC_PAYMENT.Replace("''", "'"), "remark", master.POC_REMARK.Replace("''", "'"),
                            "dispatch", master.POC_DISPATCH.Replace("''", "'"),
                            "amount", master.PON_AMOUNT, "validupto", master.POD_VALIDUPTO).ExecuteNonQuery()
                        ' Each order line takes INN_QTY and INN_RATE from the page, not the
                        ' pending row's ORN_MANUAL and PDN_RATE.
                        For Each item As EditEntrylistDTO In items
                            CreateCommand(connection, transaction,
                                "INSERT INTO purchase_order_item (poc_code, inc_slno, it_code, qty, free, rate) VALUES (@code, @inc, @it, @qty, @free, @rate)",
                                "code", code, "inc", item.INC_SLNO, "it", item.IT_CODE, "qty", item.INN_QTY, "free", item.ORN_FREE, "rate", item.INN_RATE).ExecuteNonQuery()
                            ' The pending row is matched by inc_slno alone and set to 'O' with the
                            ' new code. That removes it from the 'P' lists above and from
                            ' UpdatePruchases.
                            CreateCommand(connection, transaction,
                                "UPDATE pending_item SET status = 'O', poc_code = @code, us_code = @us WHERE inc_slno = @inc",
                                "code", code, "us", item.US_CODE, "inc", item.INC_SLNO).ExecuteNonQuery()
                        Next
                        codes.Add(code)
                    Next
                    ' Commit runs once, after every master, so the orders of several suppliers are
                    ' saved together or not at all.
                    transaction.Commit()
                End Using
            End Using
            ' Joins the codes with commas, e.g. "PO000042,PO000043". When no order was made the
            ' list is empty and the result is "".
            Return String.Join(",", codes)
        End Function

        ''' <summary>Cancels the items marked for removal (deletemode 1) and stores the new quantity, free quantity and
        ''' rate of the edited ones (editmode 1).</summary>
        Public Function UpdatePruchases(ByVal purchase As PurchaseOrderMarkingDTO) As Boolean
            ' Uses one connection and one transaction, as in the save: a throwing command rolls
            ' back every cancel and edit of this call.
            Using connection As NpgsqlConnection = OpenConnection()
                Using transaction As NpgsqlTransaction = connection.BeginTransaction()
                    ' deletemode is checked first, so an item with both flags at "1" is only
                    ' cancelled, and an item with neither flag is skipped.
                    For Each item As EditEntrylistDTO In purchase.ItemList
                        If item.deletemode = "1" Then
                            ' The status = 'P' condition leaves rows already ordered or cancelled
                            ' unchanged, and raises no error when nothing matches.
                            CreateCommand(connection, transaction,
                                "UPDATE pending_item SET status = 'C', cancel_remarks = @remarks, us_code = @us WHERE inc_slno = @inc AND status = 'P'",
                                "remarks", item.CancelRemarks, "us", item.US_CODE, "inc", item.INC_SLNO).ExecuteNonQuery()
                        ElseIf item.editmode = "1" Then
                            ' Only ORN_MANUAL, ORN_FREE and PDN_RATE are written here; INN_QTY and
                            ' INN_RATE are not used.
                            CreateCommand(connection, transaction,
                                "UPDATE pending_item SET orn_manual = @qty, orn_free = @free, pdn_rate = @rate, us_code = @us WHERE inc_slno = @inc AND status = 'P'",
                                "qty", item.ORN_MANUAL, "free", item.ORN_FREE, "rate", item.PDN_RATE, "us", item.US_CODE, "inc", item.INC_SLNO).ExecuteNonQuery()
                        End If
                    Next
                    transaction.Commit()
                End Using
            End Using
            ' Returns True whenever no command throws, even if no row matched; a failure reaches
            ' the caller as the exception, after the rollback.
            Return True
        End Function

    End Class

End Namespace
