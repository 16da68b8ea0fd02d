' Builds a filled RPOElteroWatch report for one goods receipt, temporary receipt or purchase
' return. CreatePrint opens a connection and loads header and detail XML through
' InvoicePrintHelper, using the temp or posted variant according to isTempGRN. It parses that XML
' into DataSets, fetches store and supplier XML through stored procedures, picks a title from the
' transaction kind and print type, and fills labels and data bindings. The properties only store
' values in private fields that CreatePrint reads, so StoreCode, TransactionDate,
' TransactionSeries, TransactionNumber, Type and isTempGRN must be set before it is called.
' Errorcheck names the stage in progress, so a failure can be reported with its stage.
Imports System.IO
Imports System.Drawing.Printing
Imports Fennoren.Shopaid
Imports Fennoren.Shopaid.Interfaces
Imports Fennoren.Shopaid.DAL4Sql
Imports Fennoren.Shopaid.Data4Sql
Imports Fennoren.Web.Util4InvoicePrint
Imports Fennoren.Web.Util
Imports Fennoren.Web.Help
Imports DevExpress.XtraReports.UI

''' <summary>
''' Prints a GRN or purchase return through IInvoicePrint. The caller sets the properties, then
''' CreatePrint returns the filled RPOElteroWatch report as an Object.
''' </summary>
Public Class TorveVio
    Implements Fennoren.Shopaid.Interfaces.IInvoicePrint
    Dim Print_StoreCode As Integer
    Dim Print_TerminalNumber As Integer
    Dim Print_TransactionDate As Date
    Dim Print_TransactionNumber As Integer
    Dim Print_TransactionSeries As String
    Dim Print_Type As String
    Dim Print_FilePath As String
    ''' <summary>
    ''' Stage label rewritten before each step of CreatePrint; the catch block appends its last
    ''' value to the rethrown message.
    ''' </summary>
    Dim Errorcheck As String = ""
    Dim Print_Mode As String
    Dim Print_IsPending As Boolean
    Dim Caltotamt As Double = 0.0
    Dim Print_ImagePath As String
    Dim Print_isTempGrn As Boolean
    Dim Con As Data.Common.DbConnection
    Dim Cmd As Data.Common.DbCommand
    Dim ParentFolderName As String
    ''' <summary>
    ''' Lookup keys gDate, SCode, gSeries and gNumber, rebuilt on every CreatePrint call and handed
    ''' to the InvoicePrintHelper header and detail calls.
    ''' </summary>
    Dim ParamTable As Hashtable
    Dim ParamTable1 As Hashtable
    Dim ReqNum As String
    Dim Planname As String
    Dim ReqDate As String
    Dim flag As Integer = 0
    Dim st As StringReader
    Dim CR As Data4Sql.Currency
    Dim StoreDetails, Header As String
    Dim Detail As String
    Dim InvoiceNo As String
    Dim StoreXML As Xml.XmlDocument
    Dim StoreNode As Xml.XmlNode
    Dim SupplierDetails As String
    Dim SupplierXML As Xml.XmlDocument
    Dim SupplierNode As Xml.XmlNode
    Dim PrecisionValue, PrecisionText, PrecisionDataBind, PrecisionXtraReports As String
    Dim Summary As DevExpress.XtraReports.UI.XRSummary
    Dim GHB As Boolean
    ''' <summary>
    ''' Every exception in the body, including the ApplicationExceptions thrown for bad
    ''' stored-procedure output, is rethrown as one ApplicationException of the form "message
    ''' Errorcheck - label". On success the caller gets the report typed as Object.
    ''' </summary>
    Public Function CreatePrint() As Object Implements Fennoren.Shopaid.Interfaces.IInvoicePrint.CreatePrint
        Try
            Errorcheck = "Connection"
            ' The helper's connection is opened only when not already open, so one that arrives
            ' open is used as is.
            Con = Fennoren.Web.Help.Helper.GetConnection()
            If Con.State <> ConnectionState.Open Then
                Con.Open()
            End If

            Errorcheck = "ElteroWatch Precision Values"
            Dim decimalformat As String = Fennoren.Web.Help.Helper.GetPrecision4FormatFnc(2)
            PrecisionValue = Fennoren.Web.Help.Helper.GetPrecision4Reports()
            'Get invoice Qty,Cost,Amt Precision Format
            Dim QtyFormat As String = Fennoren.Web.Help.Helper.GetPrecision4FormatFnc(CInt(Fennoren.Web.Help.Helper.GetOptionValue4ParamKey("Precision", Print_StoreCode, Con, Nothing)))
            Dim CostAmtFormat As String = Fennoren.Web.Help.Helper.GetPrecision4FormatFnc(CInt(Fennoren.Web.Help.Helper.GetOptionValue4ParamKey("Precision4Cost", Print_StoreCode, Con, Nothing)))
            Dim QuantityFormat As String = Fennoren.Web.Help.Helper.GetPrecision4FormatFnc(CInt(Fennoren.Web.Help.Helper.GetOptionValue4ParamKey("Precision4Quantity", Print_StoreCode, Con, Nothing)))
            Dim coststockdecimal As String = Fennoren.Web.Help.Helper.GetPrecision4FormatFnc(CInt(Fennoren.Web.Help.Helper.GetWebSettingsOptionValue("Precision4Cost", Print_StoreCode, Con, Nothing)))
            ' The store lookup and the report instance are created here, before any data is read,
            ' so later stages only fill an existing report object.
            PrecisionXtraReports = Fennoren.Web.Help.Helper.GetPrecision4XtraReports(Con, Print_StoreCode, Nothing, Nothing, Nothing, Nothing, Nothing)
            Dim sp As New Data4Sql.Store("StoreCode=" & Print_StoreCode, Con)
            Dim customReport As New RPOElteroWatch()
            Dim precisionvaluelist As String = Fennoren.Web.Help.Helper.GetPrecision4FormatFnc(sp.Precision)
            Dim strBuilder As System.Text.StringBuilder = Nothing

            Errorcheck = "ElteroWatch BillPrintHelper"
            Dim Title As String
            ' Both messages are kept as Object and compared with "" further down through late
            ' binding. headermsg1 is reassigned with the final title text in several branches.
            Dim headermsg1 As Object = Fennoren.Web.Help.Helper.GetOptionValue4ParamKey("InvoicePrintHeaderMessage1", Print_StoreCode, Con, Nothing)
            Dim returnheader As Object = Fennoren.Web.Help.Helper.GetOptionValue4ParamKey("PurchaseReturnPrintHeader", Print_StoreCode, Con, Nothing)

            Errorcheck = "ElteroWatch ParamTable"
            ParamTable = New Hashtable()
            ParamTable.Add("gDate", Print_TransactionDate)
            ParamTable.Add("SCode", Print_StoreCode)
            ParamTable.Add("gSeries", Print_TransactionSeries)
            ParamTable.Add("gNumber", Print_TransactionNumber)
            ' Invoice number is the series followed directly by the number: series "GR" and number
            ' 125 give "GR125".
            InvoiceNo = Print_TransactionSeries & Print_TransactionNumber

            Errorcheck = "ElteroWatch Header"
            ' The temp flag picks which helper builds the header XML; the detail source below is
            ' chosen by the same flag, so both always come from the same kind of record.
            If Print_isTempGrn Then
                Header = InvoicePrintHelper.GetTempInvoiceCopyHeader4Print(Con, ParamTable)
            Else
                Header = InvoicePrintHelper.GetInvoiceCopyHeader4Print(Con, ParamTable)
            End If


            Errorcheck = "ElteroWatch Detail"
            If Print_isTempGrn Then
                Detail = InvoicePrintHelper.GetTempInvoiceCopyDetail4Print(Con, ParamTable, 0)
            Else
                Detail = InvoicePrintHelper.GetInvoiceCopyDetail4Print(Con, ParamTable, 0)
            End If

            Errorcheck = "ElteroWatch m_TransID"
            Dim TransID As Integer
            Dim iinfo As Shopaid.Data4Sql.IndentInfo
            ' Posted receipts are looked up by date, series, number and store; temporary ones go
            ' to the pending header instead. A not-found exception from either lookup is swallowed
            ' and leaves TransID at 0.
            If Not Print_isTempGrn Then
                Try
                    ' Values are concatenated into the filter. Single quotes in the series are
                    ' doubled so it stays inside its literal. The date is written as yyyyMMdd,
                    ' which the server reads the same under any culture or date format.
                    iinfo = New Data4Sql.IndentInfo("GRNDate='" & Format(Print_TransactionDate, "yyyyMMdd") & "' And GRNSeries='" & Replace(Print_TransactionSeries, "'", "''") & "' And GRNNumber=" & Print_TransactionNumber & " And StoreCode=" & Print_StoreCode & "", Con)
                    TransID = iinfo.TransID

                Catch inf As Shopaid.IndentInfoNotFoundException
                    'ignore
                End Try
            Else
                Try

                    Dim pgrnh As New Shopaid.Data4Sql.PendingGRNHeader("GRNDate='" & Format(Print_TransactionDate, "yyyyMMdd") & "' And GRNSeries='" & Replace(Print_TransactionSeries, "'", "''") & "' And GRNNumber=" & Print_TransactionNumber & " And StoreCode=" & Print_StoreCode & "", Con)
                    TransID = pgrnh.TransID
                Catch pgrn As Shopaid.PendingGRNHeaderNotFoundException
                    'ignore
                End Try
            End If

            Errorcheck = "ElteroWatch HeaderDS"
            Dim dsHeader As DataSet
            If Not Header Is Nothing Then
                ' The text is parsed only when it carries the expected root tag. Otherwise
                ' dsHeader stays Nothing and its first use below fails inside the Try,
                ' reported under the label current at that point.
                If Header.Contains("<InvoiceCopy>") Then
                    st = New StringReader(Header)
                    dsHeader = New DataSet()
                    dsHeader.ReadXml(st)
                End If
            End If

            Errorcheck = "ElteroWatch DetailDs"
            Dim dsDetail As DataSet
            If Not Detail Is Nothing Then
                If Detail.Contains("<InvoiceDetails>") Then
                    st = New StringReader(Detail)
                    dsDetail = New DataSet()
                    dsDetail.ReadXml(st)
                    ' The first detail table is renamed "Products" because DataMember and every
                    ' binding path below ("Products.SNo" and so on) refer to that name.
                    dsDetail.Tables(0).TableName = "Products"
                End If
            End If

            Errorcheck = "ElteroWatch SupplierNode"
            SupplierDetails = ""
            SupplierXML = Nothing
            ' CBool of the row count is True for any non-zero count. The supplier lookup runs
            ' only for a header row with a non-empty supplier code. Without it SupplierXML
            ' stays Nothing and the supplier block below is skipped.
            If CBool(dsHeader.Tables(0).Rows.Count) Then
                ' The supplier code is read only from the first header row.
                If dsHeader.Tables(0).Rows(0)("SupplierCode") <> "" Then
                    SupplierDetails = Fennoren.Web.Help.Helper.GetResult4StoredProcedure("ssp_GetSupplierDetails4PrintOut", dsHeader.Tables(0).Rows(0)("SupplierCode"))
                    ' The procedure returns either supplier XML or other text. Anything without
                    ' the root tag is thrown, with the procedure name appended so the source is
                    ' visible.
                    If SupplierDetails.Contains("<SupplierDetails>") Then
                        SupplierXML = New Xml.XmlDocument
                        SupplierXML.LoadXml(SupplierDetails)
                    Else
                        Throw New ApplicationException(SupplierDetails & "-ssp_GetSupplierDetails4PrintOut")
                    End If
                    SupplierNode = SupplierXML.SelectSingleNode("//SupplierDetails/Supplier")
                End If
            End If

            Errorcheck = "ElteroWatch StoreXML"
            StoreDetails = Fennoren.Web.Help.Helper.GetResult4StoredProcedure("ssp_GetStoreDetails4PrintOut", Print_StoreCode)
            ' The store result gets the same check as the supplier result. Text lacking the root
            ' tag aborts the print, because store details fill the header and footer.
            If StoreDetails.Contains("<StoreDetails>") Then
                StoreXML = New Xml.XmlDocument
                StoreXML.LoadXml(StoreDetails)
            Else
                Throw New ApplicationException(StoreDetails & "-ssp_GetStoreDetails4PrintOut")
            End If

            Errorcheck = "ElteroWatch StoreNode"
            ' Every store attribute read below must exist on this node. A missing one makes .Value
            ' fail and is reported under the label current at that point.
            StoreNode = StoreXML.SelectSingleNode("//StoreDetails/Store")

            Errorcheck = "ElteroWatch TDate"
            ' The date label takes the GRNDate column of the first header row, converted to text
            ' as stored.
            Dim TDate As String = dsHeader.Tables(0).Rows(0)("GRNDate")

            Errorcheck = "ElteroWatch Type"
            ' The header row's TransID drives the title branches below.
            TransID = dsHeader.Tables(0).Rows(0)("TransID")
            ' Val turns non-numeric text into 0, so only a validity value of 1 marks the print as
            ' cancelled. That check comes before the copy check, so a cancelled copy gets " -
            ' Cancelled" and no " Copy".
            If Val(dsHeader.Tables(0).Rows(0)("TransactionValidity")) = 1 Then
                Title = headermsg1 & " - Cancelled"
                headermsg1 = Title
            ElseIf Print_Type.Contains("Copy") Then
                ' Example: header message "Receipt", Type "Copy", TransID 3 gives "Receipt Copy".
                ' For a TransID other than 3, 37 or 4, Title stays unassigned and the label shows
                ' only the header message.
                If TransID = 3 Then
                    If headermsg1 <> "" Then
                        Title = headermsg1 & " Copy"
                        headermsg1 = Title
                    Else : Title = "GRN Copy"
                    End If
                ElseIf TransID = 37 Then
                    If headermsg1 <> "" Then
                        Title = "TEMP. " & headermsg1 & " Copy"
                        headermsg1 = Title
                    Else : Title = "TEMP. GRN Copy"
                    End If
                ElseIf TransID = 4 Then
                    If returnheader <> "" Then
                        Title = returnheader & " Copy"
                    Else : Title = "Purchase Return Copy"
                    End If
                    headermsg1 = Title
                End If
            Else
                ' For TransID 3 on an original print with a non-empty message, the message goes to
                ' the label unchanged.
                If TransID = 3 Then
                    If headermsg1 <> "" Then
                        Title = headermsg1
                    Else : Title = "GRN"
                    End If
                ElseIf TransID = 37 Then
                    If headermsg1 <> "" Then
                        Title = "TEMP. " & headermsg1
                        headermsg1 = Title
                    Else : Title = "TEMP. GRN"
                    End If
                ElseIf TransID = 4 Then
                    If returnheader <> "" Then
                        Title = returnheader
                    Else : Title = "Purchase Return"
                    End If
                    headermsg1 = Title
                End If
            End If

            Errorcheck = "ReportHeader"
            ' A non-empty header message always wins over Title. The branches that build on
            ' it, and the return branches, copy their title into headermsg1 so that it reaches
            ' the label. Title is printed only when the header message is empty.
            If headermsg1 <> "" Then
                customReport.lblTitle.Text = headermsg1
            Else
                customReport.lblTitle.Text = Title
            End If

            Errorcheck = "StoreBrandName"
            customReport.lblStoreBrandName.Text = StoreNode.Attributes("StoreBrandName").Value
            customReport.cellGRNDate.Text = TDate
            customReport.lblGRNno.Text = InvoiceNo
            strBuilder = New System.Text.StringBuilder()

            Errorcheck = "ElteroWatch StoreDetails"
            ' Store address example: Address1 "A1", Address2 empty, Address3 "A3", city "C", pin
            ' "P" gives "A1,A3,C - P".
            If StoreNode.Attributes("Address1").Value <> "" Then
                strBuilder.Append(StoreNode.Attributes("Address1").Value & ",")
            End If
            If StoreNode.Attributes("Address2").Value <> "" Then
                ' Only Address2 ends with a line break, so the address spans two lines when it is
                ' present.
                strBuilder.Append(StoreNode.Attributes("Address2").Value & "," & vbNewLine)
            End If
            If StoreNode.Attributes("Address3").Value <> "" Then
                strBuilder.Append(StoreNode.Attributes("Address3").Value & ",")
            End If
            ' City and pin are joined with " - " only when both are non-empty. Otherwise the city
            ' is appended alone, even when it is empty.
            If StoreNode.Attributes("CityName").Value <> "" And StoreNode.Attributes("Pincode").Value <> "" Then
                strBuilder.Append(StoreNode.Attributes("CityName").Value & " - " & StoreNode.Attributes("Pincode").Value)
            Else
                strBuilder.Append(StoreNode.Attributes("CityName").Value)
            End If
            If StoreNode.Attributes("LandLine").Value <> "" Then
                ' The phone follows with a comma and no space, on the same line as the city.
                strBuilder.Append(",Tel-" & StoreNode.Attributes("LandLine").Value)
            End If
            If StoreNode.Attributes("TINNumber").Value <> "" Then
                ' The TIN goes on its own line and appears only when it is non-empty.
                strBuilder.Append(vbNewLine & "TIN : " & StoreNode.Attributes("TINNumber").Value)
            End If
            customReport.lblStoreDetails.Text = strBuilder.ToString()

            Errorcheck = "ElteroWatch SupplierDetails"
            ' The supplier block runs only when supplier XML was loaded above. When it was not,
            ' the supplier labels keep their design-time text.
            If Not SupplierXML Is Nothing Then
                SupplierNode = SupplierXML.SelectSingleNode("//SupplierDetails/Supplier")
                strBuilder = New System.Text.StringBuilder
                ' An empty supplier name leaves the label untouched rather than blanking it.
                If SupplierNode.Attributes("SupplierName").Value <> "" Then
                    customReport.lblSupplierName.Text = SupplierNode.Attributes("SupplierName").Value
                End If
                If SupplierNode.Attributes("SPAddress1").Value <> "" Then
                    strBuilder.Append(SupplierNode.Attributes("SPAddress1").Value & ",")
                End If
                If SupplierNode.Attributes("SPAddress2").Value <> "" Then
                    strBuilder.Append(SupplierNode.Attributes("SPAddress2").Value & ",")
                End If
                If SupplierNode.Attributes("SPAddress3").Value <> "" Then
                    strBuilder.Append(SupplierNode.Attributes("SPAddress3").Value & ",")
                End If
                If SupplierNode.Attributes("SPCityName").Value <> "" And SupplierNode.Attributes("SPPinCode").Value <> "" Then
                    ' The supplier address ends with a period only when both city and pin are
                    ' present.
                    strBuilder.Append(SupplierNode.Attributes("SPCityName").Value & " - " & SupplierNode.Attributes("SPPinCode").Value & ".")
                Else
                    strBuilder.Append(SupplierNode.Attributes("SPCityName").Value)
                End If
                customReport.lblSupAddress.Text = strBuilder.ToString()

                If SupplierNode.Attributes("TDTINNumber").Value <> "" Then
                    customReport.lblSupTIN.Text = SupplierNode.Attributes("TDTINNumber").Value
                End If
            End If

            Errorcheck = "ElteroWatch Databinding"
            ' DataSource and DataMember make the detail band repeat once per Products row. Each
            ' cell binding names the same DataSet and table, so all cells follow that row.
            customReport.DataSource = dsDetail
            customReport.DataMember = "Products"
            customReport.cellSNo.DataBindings.Add("Text", dsDetail, "Products.SNo")
            customReport.cellCompanyName.DataBindings.Add("Text", dsDetail, "Products.BrandName")
            customReport.cellPName.DataBindings.Add("Text", dsDetail, "Products.ProductName")
            customReport.cellQty.DataBindings.Add("Text", dsDetail, "Products.StockReceived")
            customReport.cellMRP.DataBindings.Add("Text", dsDetail, "Products.MRP")
            customReport.cellBatchDesc.DataBindings.Add("Text", dsDetail, "Products.BatchDescription")
            customReport.cellAmount.DataBindings.Add("Text", dsDetail, "Products.TotalAmount")
            ' The total quantity comes from the header row and is not summed from the detail rows.
            customReport.cellTotalQty.Text = dsHeader.Tables(0).Rows(0)("TotalQuantity").ToString

            Errorcheck = "ElteroWatch FooterDetails"
            Dim cessAmount As Double
            Dim i As Integer
            ' Adds the CESSAmt column across all detail rows. Each value goes through late-bound
            ' addition into a Double.
            For i = 0 To dsDetail.Tables(0).Rows.Count - 1
                cessAmount += dsDetail.Tables(0).Rows(i)("CESSAmt")
            Next
            customReport.lblStoreBrandNameFooter.Text = "For " & StoreNode.Attributes("StoreBrandName").Value
            ' The VB "Fixed" named format gives at least one integer digit, two decimals and no
            ' grouping: 1234.5 becomes "1234.50".
            customReport.lblTotalAmt.Text = Format(dsHeader.Tables(0).Rows(0)("GrossAmount"), "FIXED")
            customReport.lblTotalVAT.Text = Format(dsHeader.Tables(0).Rows(0)("NetTax"), "FIXED")
            customReport.lbltotalDisc.Text = Format(dsHeader.Tables(0).Rows(0)("DiscountAmount"), "FIXED")
            customReport.lblROD.Text = Format(dsHeader.Tables(0).Rows(0)("ROD"), "FIXED")
            customReport.lblGrandTotal.Text = Format(dsHeader.Tables(0).Rows(0)("NetAmount"), "FIXED")

            ' The connection is closed in Finally after this return, because the report already
            ' holds its data in dsDetail and the labels.
            Return customReport
        Catch ex As Exception
            ' The original exception's type and stack are not kept; only its message and the stage
            ' label travel on.
            Throw New ApplicationException(ex.Message & " Errorcheck - " & Errorcheck)
        Finally
            ' Runs on success and failure alike, closing the connection unless it is already
            ' closed.
            If Con.State <> ConnectionState.Closed Then
                Con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Each property below only stores or returns its private field. Nothing is checked or loaded
    ''' until CreatePrint runs.
    ''' </summary>
    Public Property FilePath() As String Implements Fennoren.Shopaid.Interfaces.IInvoicePrint.FilePath
        Get
            Return Print_FilePath
        End Get
        Set(ByVal value As String)
            Print_FilePath = value
        End Set
    End Property

    Public Property Mode() As String Implements Fennoren.Shopaid.Interfaces.IInvoicePrint.Mode
        Get
            Return Print_Mode
        End Get
        Set(ByVal value As String)
            Print_Mode = value
        End Set
    End Property
    ''' <summary>
    ''' The store code selects store options, precision settings and store details, and it filters
    ''' the transaction lookup.
    ''' </summary>
    Public Property StoreCode() As Integer Implements Fennoren.Shopaid.Interfaces.IInvoicePrint.StoreCode
        Get
            Return Print_StoreCode
        End Get
        Set(ByVal value As Integer)
            Print_StoreCode = value
        End Set
    End Property

    Public Property TerminalNumber() As Integer Implements Fennoren.Shopaid.Interfaces.IInvoicePrint.TerminalNumber
        Get
            Return Print_TerminalNumber
        End Get
        Set(ByVal value As Integer)
            Print_TerminalNumber = value
        End Set
    End Property

    ''' <summary>
    ''' The date goes into ParamTable as a Date and into the lookup filters as yyyyMMdd text.
    ''' </summary>
    Public Property TransactionDate() As Date Implements Fennoren.Shopaid.Interfaces.IInvoicePrint.TransactionDate
        Get
            Return Print_TransactionDate
        End Get
        Set(ByVal value As Date)
            Print_TransactionDate = value
        End Set
    End Property

    Public Property TransactionNumber() As Integer Implements Fennoren.Shopaid.Interfaces.IInvoicePrint.TransactionNumber
        Get
            Return Print_TransactionNumber
        End Get
        Set(ByVal value As Integer)
            Print_TransactionNumber = value
        End Set
    End Property

    ''' <summary>
    ''' The series is concatenated into the printed invoice number and, with quotes doubled, into
    ''' the lookup filters.
    ''' </summary>
    Public Property TransactionSeries() As String Implements Fennoren.Shopaid.Interfaces.IInvoicePrint.TransactionSeries
        Get
            Return Print_TransactionSeries
        End Get
        Set(ByVal value As String)
            Print_TransactionSeries = value
        End Set
    End Property

    ''' <summary>
    ''' CreatePrint searches this text for "Copy" to choose between copy and original titles.
    ''' </summary>
    Public Property Type() As String Implements Fennoren.Shopaid.Interfaces.IInvoicePrint.Type
        Get
            Return Print_Type
        End Get

        Set(ByVal value As String)
            Print_Type = value
        End Set
    End Property

    ''' <summary>
    ''' Switches CreatePrint between the temp helper calls with the pending header lookup and the
    ''' posted helper calls with the indent lookup.
    ''' </summary>
    Public Property isTempGRN() As Boolean Implements IInvoicePrint.isTempGRN
        Get
            Return Print_isTempGrn
        End Get
        Set(value As Boolean)
            Print_isTempGrn = value
        End Set
    End Property

    Public Property ImagePath() As String Implements Shopaid.Interfaces.IInvoicePrint.ImagePath
        Get
            Return Print_ImagePath
        End Get
        Set(ByVal value As String)
            Print_ImagePath = value
        End Set
    End Property
End Class
