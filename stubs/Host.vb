' Stand-in for the host back office's libraries, which no registry serves: the print contract
' (IInvoicePrint), its data classes (Data4Sql) and its helpers (Helper, InvoicePrintHelper).
' They read the PostgreSQL database that stubs/db loads in place of the host's SQL Server.

Namespace Fennoren.Shopaid.Interfaces
    Public Interface IInvoicePrint
        Function CreatePrint() As Object
        Property FilePath As String
        Property Mode As String
        Property StoreCode As Integer
        Property TerminalNumber As Integer
        Property TransactionDate As Date
        Property TransactionNumber As Integer
        Property TransactionSeries As String
        Property Type As String
        Property isTempGRN As Boolean
        Property ImagePath As String
    End Interface
End Namespace

Namespace Fennoren.Shopaid
    Public Class IndentInfoNotFoundException
        Inherits ApplicationException
        Public Sub New(filter As String)
            MyBase.New("No indent info where " & filter)
        End Sub
    End Class

    Public Class PendingGRNHeaderNotFoundException
        Inherits ApplicationException
        Public Sub New(filter As String)
            MyBase.New("No pending GRN header where " & filter)
        End Sub
    End Class
End Namespace

Namespace Fennoren.Shopaid.Data4Sql
    Public Class Currency
    End Class

    Public Class Store
        Public ReadOnly Precision As Integer

        Public Sub New(filter As String, con As DbConnection)
            Dim value As Object = FirstValue("Precision", "Store", filter, con)
            If value Is Nothing Then Throw New ApplicationException("No store where " & filter)
            Precision = value
        End Sub

        ' The caller's filter is the WHERE clause; the first row it picks gives the value.
        Friend Shared Function FirstValue(column As String, table As String, filter As String, con As DbConnection) As Object
            Using cmd As DbCommand = con.CreateCommand()
                cmd.CommandText = "SELECT " & column & " FROM " & table & " WHERE " & filter & " LIMIT 1"
                Return cmd.ExecuteScalar()
            End Using
        End Function
    End Class

    Public Class IndentInfo
        Public ReadOnly TransID As Integer

        Public Sub New(filter As String, con As DbConnection)
            Dim value As Object = Store.FirstValue("TransID", "IndentInfo", filter, con)
            If value Is Nothing Then Throw New IndentInfoNotFoundException(filter)
            TransID = value
        End Sub
    End Class

    Public Class PendingGRNHeader
        Public ReadOnly TransID As Integer

        Public Sub New(filter As String, con As DbConnection)
            Dim value As Object = Store.FirstValue("TransID", "PendingGRNHeader", filter, con)
            If value Is Nothing Then Throw New PendingGRNHeaderNotFoundException(filter)
            TransID = value
        End Sub
    End Class
End Namespace

Namespace Fennoren.Web.Help
    Public Class Helper
        ' FENNOREN_DB holds the connection string; by default the database that stubs/db starts.
        Public Shared Function GetConnection() As DbConnection
            Return New NpgsqlConnection(If(Environment.GetEnvironmentVariable("FENNOREN_DB"), "Host=localhost;Port=5439;Username=postgres"))
        End Function

        Public Shared Function GetPrecision4FormatFnc(places As Integer) As String
            Return "F" & places
        End Function

        ' The report precision is the web setting "Precision" of no store (StoreCode 0).
        Public Shared Function GetPrecision4Reports() As String
            Using con As DbConnection = GetConnection()
                con.Open()
                Return GetPrecision4FormatFnc(CInt(GetWebSettingsOptionValue("Precision", 0, con, Nothing)))
            End Using
        End Function

        Public Shared Function GetPrecision4XtraReports(con As DbConnection, storeCode As Integer, ParamArray unused() As Object) As String
            Return "{0:" & GetPrecision4FormatFnc(CInt(GetOptionValue4ParamKey("Precision", storeCode, con, Nothing))) & "}"
        End Function

        Public Shared Function GetOptionValue4ParamKey(key As String, storeCode As Integer, con As DbConnection, tran As DbTransaction) As Object
            Return OptionValue("Options", key, storeCode, con, tran)
        End Function

        Public Shared Function GetWebSettingsOptionValue(key As String, storeCode As Integer, con As DbConnection, tran As DbTransaction) As Object
            Return OptionValue("WebSettings", key, storeCode, con, tran)
        End Function

        Private Shared Function OptionValue(table As String, key As String, storeCode As Integer, con As DbConnection, tran As DbTransaction) As Object
            Using cmd As New NpgsqlCommand("SELECT Value FROM " & table & " WHERE ParamKey=@key AND StoreCode=@store", con, tran)
                cmd.Parameters.AddWithValue("key", key)
                cmd.Parameters.AddWithValue("store", storeCode)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ' Runs the stored function on a connection of its own: its text, or the error's message.
        Public Shared Function GetResult4StoredProcedure(name As String, value As Object) As String
            Try
                Using con As DbConnection = GetConnection(), cmd As New NpgsqlCommand("SELECT " & name & "(@value)", con)
                    con.Open()
                    cmd.Parameters.AddWithValue("value", value)
                    Return CStr(cmd.ExecuteScalar())
                End Using
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function
    End Class
End Namespace

Namespace Fennoren.Web.Util4InvoicePrint
    Public Class InvoicePrintHelper
        Public Shared Function GetInvoiceCopyHeader4Print(con As DbConnection, params As Hashtable) As String
            Return Run("ssp_GetGRNHeader4Print", con, params, False)
        End Function

        Public Shared Function GetTempInvoiceCopyHeader4Print(con As DbConnection, params As Hashtable) As String
            Return Run("ssp_GetGRNHeader4Print", con, params, True)
        End Function

        Public Shared Function GetInvoiceCopyDetail4Print(con As DbConnection, params As Hashtable, detailType As Integer) As String
            Return Run("ssp_GetGRNDetail4Print", con, params, False)
        End Function

        Public Shared Function GetTempInvoiceCopyDetail4Print(con As DbConnection, params As Hashtable, detailType As Integer) As String
            Return Run("ssp_GetGRNDetail4Print", con, params, True)
        End Function

        ' temp picks the pending (temporary) GRN tables instead of the posted ones.
        Private Shared Function Run(name As String, con As DbConnection, params As Hashtable, temp As Boolean) As String
            Using cmd As New NpgsqlCommand("SELECT " & name & "(@gDate::date, @SCode, @gSeries, @gNumber, @temp)", con)
                For Each key As String In {"gDate", "SCode", "gSeries", "gNumber"}
                    cmd.Parameters.AddWithValue(key, params(key))
                Next
                cmd.Parameters.AddWithValue("temp", temp)
                Return CStr(cmd.ExecuteScalar())
            End Using
        End Function
    End Class
End Namespace
