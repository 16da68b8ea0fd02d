' Each print goes through TorveVio as the host joins it, on the sample rows of stubs/db.sql.
Public Class PrintTests
    ''' <summary>
    ''' Sets the print properties as Main does, with one fixed transaction date for every note; the
    ''' return converts CreatePrint's Object result to RPOElteroWatch, so another report type fails
    ''' with InvalidCastException.
    ''' </summary>
    Private Shared Function Print(store As Integer, series As String, number As Integer, Optional type As String = "", Optional temp As Boolean = False) As RPOElteroWatch
        Dim invoicePrint As IInvoicePrint = New TorveVio()
        invoicePrint.StoreCode = store
        invoicePrint.TransactionDate = #12/16/2026#
        invoicePrint.TransactionSeries = series
        invoicePrint.TransactionNumber = number
        invoicePrint.Type = type
        invoicePrint.isTempGRN = temp
        Return invoicePrint.CreatePrint()
    End Function

    ''' <summary>
    ''' StreamWriter writes UTF-8 without a byte order mark by default, so the decoded text begins
    ''' directly with the title.
    ''' </summary>
    Private Shared Function Export(report As RPOElteroWatch) As String
        Using stream As New MemoryStream()
            report.ExportToText(stream)
            Return Text.Encoding.UTF8.GetString(stream.ToArray())
        End Using
    End Function

    <Fact>
    Public Sub PostedGrnPrintsTitleStoreSupplierLinesAndTotals()
        ' Header controls give a line each, then one tab-joined line per detail row, then the
        ' footer; the last WriteLine's newline yields the final empty element. The figures agree:
        ' 10 × 99.5 = 995 and 5 × 47.9 = 239.5 make 1234.50 over 15 units, and 1234.50 + 61.73 −
        ' 10.00 + 0.27 = 1286.50.
        Assert.Equal(String.Join(Environment.NewLine, {"Goods Receipt", "Torve Mart",
                      "12 Main St,Block B," & vbCrLf & "Pune - 411001,Tel-020-5550123" & vbCrLf & "TIN : TIN-27001",
                      "GR45", "2026-12-16", "Acme Foods", "Plot 4,MIDC,Mumbai - 400001.", "TIN-27999",
                      "1" & vbTab & "Amul" & vbTab & "Butter 500g" & vbTab & "10" & vbTab & "99.5" & vbTab & "B-101" & vbTab & "995",
                      "2" & vbTab & "Tata" & vbTab & "Tea 250g" & vbTab & "5" & vbTab & "47.9" & vbTab & "T-7" & vbTab & "239.5",
                      "15", "1234.50", "61.73", "10.00", "0.27", "1286.50", "For Torve Mart", ""}), Export(Print(1, "GR", 45)))
    End Sub

    <Fact>
    Public Sub CopyPrintsCopyTitle()
        Assert.Equal("Goods Receipt Copy", Print(1, "GR", 45, "Copy").lblTitle.Text)
    End Sub

    <Fact>
    Public Sub PurchaseReturnPrintsReturnHeader()
        Dim report As RPOElteroWatch = Print(1, "PR", 12)
        Assert.Equal("Debit Note", report.lblTitle.Text)
        Assert.Contains(vbTab & "Salt 1kg" & vbTab, Export(report))
    End Sub

    <Fact>
    Public Sub TemporaryGrnPrintsPendingGrnUnderTempTitle()
        Dim report As RPOElteroWatch = Print(1, "TG", 7, temp:=True)
        Assert.Equal("TEMP. Goods Receipt", report.lblTitle.Text)
        Assert.Contains(vbTab & "Biscuits 1kg" & vbTab, Export(report))
    End Sub

    <Fact>
    Public Sub CancelledNotePrintsCancelledTitle()
        ' Note 46 is expected without a Copy suffix even though its type is Copy.
        Assert.Equal("Goods Receipt - Cancelled", Print(1, "GR", 46, "Copy").lblTitle.Text)
    End Sub

    <Theory>
    <InlineData(1, "GR", 99, "ElteroWatch SupplierNode")>
    <InlineData(9, "GR", 45, "ElteroWatch Precision Values")>
    Public Sub FailedPrintNamesItsStep(store As Integer, series As String, number As Integer, stepName As String)
        ' Assert.Throws matches the exact type, so a failure surfacing as a subclass such as
        ' IndentInfoNotFoundException fails this test; the message must end with the failed step's
        ' name.
        Dim ex = Assert.Throws(Of ApplicationException)(Function() Print(store, series, number))
        Assert.EndsWith("Errorcheck - " & stepName, ex.Message)
    End Sub

    <Theory>
    <InlineData(1, "TG", 7, "Copy", True, "TEMP. Goods Receipt Copy")>
    <InlineData(1, "PR", 12, "Copy", False, "Debit Note Copy")>
    <InlineData(2, "TG", 7, "", True, "TEMP. GRN")>
    <InlineData(2, "TG", 7, "Copy", True, "TEMP. GRN Copy")>
    <InlineData(3, "PR", 12, "", False, "Purchase Return")>
    <InlineData(3, "PR", 12, "Copy", False, "Purchase Return Copy")>
    Public Sub TitleFollowsTypeAndStoreHeaderMessages(store As Integer, series As String, number As Integer, type As String, temp As Boolean, title As String)
        ' The title depends on the store as well as series, type and temp flag: PR 12 gives Debit
        ' Note at store 1 but Purchase Return at store 3, and Copy appends " Copy" in each case.
        Assert.Equal(title, Print(store, series, number, type, temp).lblTitle.Text)
    End Sub

    <Fact>
    Public Sub GrnWithoutSupplierCodeLeavesSupplierBlockEmpty()
        ' A GRN without a supplier code must give a blank supplier block, not a thrown step error.
        Assert.Equal("", Print(3, "GR", 45).lblSupAddress.Text)
    End Sub

    <Fact>
    Public Sub PrintFindsNoteUnderDayFirstCulture()
        Dim culture As Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture
        ' Under en-GB the day comes before the month in dates written as text, so this checks the
        ' note is still found; Finally restores the culture for later tests on the thread.
        Globalization.CultureInfo.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Assert.Equal("Goods Receipt", Print(1, "GR", 45).lblTitle.Text)
        Finally
            Globalization.CultureInfo.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub StoreBlockLeavesOutEmptyPincodeTelephoneAndTin()
        ' Store 1's block has pincode, Tel- and TIN : parts; for store 2 the empty parts drop out
        ' together with their labels and separators.
        Assert.Equal("7 Lake Rd,Nashik", Print(2, "PR", 12).lblStoreDetails.Text)
    End Sub
End Class
