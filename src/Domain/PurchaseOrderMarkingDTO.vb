Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>The purchase order marking of one save or update: the orders and their items.</summary>
    Public Class PurchaseOrderMarkingDTO
        ''' <summary>
        ''' One entry per order to make. The save links each entry to its items by SU_CODE.
        ''' </summary>
        Public Property ItemListPordmast As List(Of AddPordMastList)
        ''' <summary>
        ''' In the save, items are grouped under masters by SU_CODE. In the update, each item is
        ''' read for deletemode or editmode.
        ''' </summary>
        Public Property ItemList As List(Of EditEntrylistDTO)
    End Class

    ''' <summary>One purchase order to make: its supplier, delivery and payment details.</summary>
    Public Class AddPordMastList
        Public Property SU_CODE As String
        Public Property ST_CODE As String
        Public Property MH_CODE As String
        Public Property US_CODE As String
        Public Property POC_DELIVERY As String
        ''' <summary>
        ''' Date's default value means no expected date; the save stores it as a null.
        ''' </summary>
        Public Property POD_EDD As Date
        ''' <summary>
        ''' This text and the remark and dispatch come with quotes doubled, and the save turns them
        ''' back into single quotes.
        ''' </summary>
        Public Property POC_PAYMENT As String
        Public Property POC_REMARK As String
        Public Property POC_DISPATCH As String
        Public Property PON_AMOUNT As Decimal
        Public Property POD_VALIDUPTO As Date
    End Class

    ''' <summary>One pending order item as the page sends it to be marked, cancelled or edited.</summary>
    Public Class EditEntrylistDTO
        ''' <summary>
        ''' The key of the pending row that both the save and the update match on.
        ''' </summary>
        Public Property INC_SLNO As Integer
        Public Property ITN_SLNO As Integer
        Public Property IT_CODE As String
        Public Property ITC_DESC As String
        Public Property SU_CODE As String
        Public Property ST_CODE As String
        Public Property IN_NO As String
        Public Property OR_DATE As Date
        ''' <summary>
        ''' These three are what the update writes to the pending row.
        ''' </summary>
        Public Property ORN_MANUAL As Decimal
        Public Property ORN_FREE As Decimal
        Public Property PDN_RATE As Decimal
        ''' <summary>
        ''' The save writes these to the order line in place of ORN_MANUAL and PDN_RATE.
        ''' </summary>
        Public Property INN_QTY As Decimal
        Public Property INN_RATE As Decimal
        ''' <summary>
        ''' Only the text "1" counts, and deletemode is checked before editmode.
        ''' </summary>
        Public Property editmode As String
        Public Property deletemode As String
        Public Property CancelRemarks As String
        Public Property US_CODE As String
        Public Property MHCODE As String
        Public Property QUNO As String
        Public Property TAXCODE As String
        Public Property itn_strip As String
        Public Property itc_purtype As String
        Public Property itc_fretype As String
        Public Property itn_mrp As Decimal
        Public Property itn_originalmrp As Decimal
        Public Property itn_pack As String
        Public Property validupto As Date
    End Class

End Namespace
