Imports Npgsql

''' <summary>
''' A store of its own for one test in the page's database: its parameters, suppliers, items,
''' pending items, past purchases and a user with or without the quantity edit right.
''' </summary>
Public Class StoreData

    Public Const ConnectionString As String = "Host=127.0.0.1;Port=5432;Database=pharmacy;Username=pharmacy;Password=pharmacy"
    Public ReadOnly Store As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 12)
    Public ReadOnly User As String = Store & "U"
    Private count As Integer

    Public Sub New(Optional ByVal bulkGeneration As String = "Y", Optional ByVal itemLimit As Integer = 10, Optional ByVal validityDays As Integer = 30, Optional ByVal qtyEditRight As Boolean = True)
        Execute("INSERT INTO store_parameter VALUES (@p0, @p1, @p2, @p3)", Store, bulkGeneration, itemLimit, validityDays)
        If qtyEditRight Then Execute("INSERT INTO user_menu VALUES ('H1', @p0, 'PS', 'ALLOW_QTY_EDIT_POMARK')", User)
    End Sub

    Public Function SignIn() As PageSession
        Return PageSession.SignIn(User, Store)
    End Function

    Private Function NewCode() As String
        count += 1
        Return Store.Substring(1, 9) & count
    End Function

    ''' <summary>Adds a supplier; suppliers are listed by name, so the name orders them.</summary>
    Public Function AddSupplier(ByVal name As String) As String
        Dim code As String = NewCode()
        Execute("INSERT INTO supplier VALUES (@p0, @p1)", code, name & " " & Store)
        Return code
    End Function

    Public Function SupplierName(ByVal code As String) As String
        Return CStr(Scalar("SELECT suc_name FROM supplier WHERE su_code = @p0", code))
    End Function

    Public Function AddItem(ByVal description As String) As String
        Dim code As String = NewCode()
        Execute("INSERT INTO item (it_code, itc_desc, mcc_alias, itn_mrp, itn_originalmrp) VALUES (@p0, @p1, 'TAB', 3, 3)", code, description & " " & code)
        Return code
    End Function

    ''' <summary>Adds a pending item of a supplier in the store and returns its inc_slno.</summary>
    Public Function AddPending(ByVal supplier As String, ByVal item As String, Optional ByVal qty As Decimal = 100, Optional ByVal free As Decimal = 5, Optional ByVal rate As Decimal = 2) As Integer
        Return CInt(Scalar("INSERT INTO pending_item (st_code, su_code, it_code, orn_manual, orn_free, pdn_rate) VALUES (@p0, @p1, @p2, @p3, @p4, @p5) RETURNING inc_slno",
                           Store, supplier, item, qty, free, rate))
    End Function

    Public Sub AddPurchase(ByVal doc As String, ByVal day As Date, ByVal supplier As String, ByVal item As String)
        Execute("INSERT INTO purchase_history VALUES (@p0, 'B' || @p0, @p1, @p2, @p3, 'BATCH', 2, 10, 1, 3)", doc, day, supplier, item)
    End Sub

    Public Function Scalar(ByVal sql As String, ByVal ParamArray values As Object()) As Object
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("p" & i, values(i))
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Execute(ByVal sql As String, ByVal ParamArray values As Object())
        Scalar(sql, values)
    End Sub

    ''' <summary>The purchase orders of the store.</summary>
    Public Function OrderCount() As Long
        Return CLng(Scalar("SELECT count(*) FROM purchase_order WHERE st_code = @p0", Store))
    End Function

End Class
