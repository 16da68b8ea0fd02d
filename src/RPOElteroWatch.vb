Imports DevExpress.XtraReports.UI

''' <summary>
''' The GRN report that TorveVio fills: a report header (title, store, GRN number and date,
''' supplier), a detail band of one product line a row, and a report footer of totals.
''' </summary>
Public Class RPOElteroWatch
    Inherits XtraReport
    Public lblTitle, lblStoreBrandName, lblStoreDetails, lblGRNno, lblSupplierName, lblSupAddress, lblSupTIN As New XRLabel()
    Public lblStoreBrandNameFooter, lblTotalAmt, lblTotalVAT, lbltotalDisc, lblROD, lblGrandTotal As New XRLabel()
    Public cellGRNDate, cellSNo, cellCompanyName, cellPName, cellQty, cellMRP, cellBatchDesc, cellAmount, cellTotalQty As New XRTableCell()

    Public Sub New()
        Dim header As New ReportHeaderBand(), detail As New DetailBand(), footer As New ReportFooterBand()
        header.Controls.AddRange(New XRControl() {lblTitle, lblStoreBrandName, lblStoreDetails, lblGRNno, cellGRNDate, lblSupplierName, lblSupAddress, lblSupTIN})
        detail.Controls.AddRange(New XRControl() {cellSNo, cellCompanyName, cellPName, cellQty, cellMRP, cellBatchDesc, cellAmount})
        footer.Controls.AddRange(New XRControl() {cellTotalQty, lblTotalAmt, lblTotalVAT, lbltotalDisc, lblROD, lblGrandTotal, lblStoreBrandNameFooter})
        Bands.AddRange({header, detail, footer})
    End Sub
End Class
