' The host's part of a print, and no more: STORE DATE SERIES NUMBER [TYPE] [temp].
Module Program
    Function Main(args As String()) As Integer
        Dim print As Fennoren.Shopaid.Interfaces.IInvoicePrint = New Fennoren.Invoice.Transaction.TorveVio()
        print.StoreCode = CInt(args(0))
        print.TransactionDate = CDate(args(1))
        print.TransactionSeries = args(2)
        print.TransactionNumber = CInt(args(3))
        print.Type = If(args.Length > 4, args(4), "")
        ' Any argument equal to "temp" sets the flag, so when no type is given, "temp" sits in
        ' args(4) and also becomes Type.
        print.isTempGRN = args.Contains("temp")
        Try
            CType(print.CreatePrint(), DevExpress.XtraReports.UI.XtraReport).ExportToText(Console.OpenStandardOutput())
            Return 0
        Catch ex As ApplicationException
            ' Only ApplicationException and its subclasses end here with exit code 1; any other
            ' exception escapes Main.
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
    End Function
End Module
