' Plain stand-in for DevExpress XtraReports (DevExpress.XtraReports.UI), which no registry serves:
' a report of bands holding labels and table cells, data bindings, and a text export in place
' of the real renderer.

Namespace DevExpress.XtraReports.UI
    Public Class XRControl
        Public Property Text As String = ""
        Public ReadOnly Property DataBindings As New XRBindingCollection()
    End Class

    Public Class XRLabel
        Inherits XRControl
    End Class

    Public Class XRTableCell
        Inherits XRControl
    End Class

    Public Class XRSummary
    End Class

    ' DataMember is "Table.Column"; the column is read from each row of the report's DataMember.
    Public Class XRBinding
        Public PropertyName As String
        Public DataSource As Object
        Public DataMember As String
    End Class

    Public Class XRBindingCollection
        Inherits List(Of XRBinding)

        Public Overloads Sub Add(propertyName As String, dataSource As Object, dataMember As String)
            Add(New XRBinding With {.PropertyName = propertyName, .DataSource = dataSource, .DataMember = dataMember})
        End Sub
    End Class

    Public Class Band
        Public ReadOnly Property Controls As New List(Of XRControl)()
    End Class

    Public Class ReportHeaderBand
        Inherits Band
    End Class

    Public Class DetailBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class XtraReport
        Public Property DataSource As Object
        Public Property DataMember As String
        Public ReadOnly Property Bands As New List(Of Band)()

        ' Writes each band's texts in order, a line a control; the detail band once a row of
        ' DataMember, its controls on one line separated by tabs.
        Public Sub ExportToText(stream As Stream)
            Using writer As New StreamWriter(stream, leaveOpen:=True)
                For Each band As Band In Bands
                    If TypeOf band Is DetailBand Then
                        For Each row As DataRow In CType(DataSource, DataSet).Tables(DataMember).Rows
                            writer.WriteLine(String.Join(vbTab, band.Controls.Select(Function(c) BoundText(c, row))))
                        Next
                    Else
                        For Each control As XRControl In band.Controls
                            writer.WriteLine(control.Text)
                        Next
                    End If
                Next
            End Using
        End Sub

        Private Shared Function BoundText(control As XRControl, row As DataRow) As String
            Dim binding As XRBinding = control.DataBindings.Find(Function(b) b.PropertyName = "Text")
            If binding Is Nothing Then Return control.Text
            Return row(binding.DataMember.Split("."c).Last()).ToString()
        End Function
    End Class
End Namespace
