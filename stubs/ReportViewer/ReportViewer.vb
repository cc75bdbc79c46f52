' STAND-IN for Microsoft ReportViewer (Microsoft.Reporting.WinForms), which can't be had here:
' compiled into SMSDeliverer only off Windows. It has only the members the project calls: the
' ReportViewer control shows the table of its first report data source in a grid, and PrintDialog
' opens the print dialog and prints that grid's rows.
Imports System.Drawing.Printing

Namespace Global.Microsoft.Reporting.WinForms

    Public Class ReportDataSource
        Public Sub New(ByVal name As String, ByVal dataSourceValue As Object)
            Me.Name = name
            Me.Value = dataSourceValue
        End Sub
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class LocalReport
        Public ReadOnly Property DataSources As New System.Collections.ObjectModel.Collection(Of ReportDataSource)
    End Class

    Public Class ReportViewer
        Inherits System.Windows.Forms.UserControl

        Private Grid As New DataGridView
        Private PrintRow As Integer

        Public Sub New()
            Grid.Dock = DockStyle.Fill
            Grid.ReadOnly = True
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Controls.Add(Grid)
        End Sub

        Public ReadOnly Property LocalReport As New LocalReport
        Public Property DocumentMapWidth As Integer
        Public Property ShowExportControls As Boolean
        Public Property ShowParameterPrompts As Boolean

        ''' <summary>Shows the first data source's table; no data source gives an empty grid.</summary>
        Public Sub RefreshReport()
            Grid.DataSource = Nothing
            If LocalReport.DataSources.Count > 0 Then Grid.DataSource = LocalReport.DataSources(0).Value
        End Sub

        Public Function PrintDialog() As DialogResult
            Using Doc As New PrintDocument, Dlg As New System.Windows.Forms.PrintDialog
                AddHandler Doc.PrintPage, AddressOf Doc_PrintPage
                Dlg.Document = Doc
                Dlg.UseEXDialog = True
                PrintDialog = Dlg.ShowDialog(Me)
                PrintRow = -1
                ' Mono's dialog takes OK with no printer installed, where Print would throw.
                If PrintDialog = DialogResult.OK AndAlso Doc.PrinterSettings.IsValid Then Doc.Print()
            End Using
        End Function

        ' Prints the column headers, then one line per row, as many pages as they take.
        Private Sub Doc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim Y As Single = e.MarginBounds.Top
            Dim LineHeight As Single = Font.GetHeight(e.Graphics)
            Do While PrintRow < Grid.Rows.Count AndAlso Y + LineHeight <= e.MarginBounds.Bottom
                Dim Cells As New List(Of String)
                For Each Col As DataGridViewColumn In Grid.Columns
                    Cells.Add(If(PrintRow < 0, Col.HeaderText, Convert.ToString(Grid.Rows(PrintRow).Cells(Col.Index).Value)))
                Next
                e.Graphics.DrawString(String.Join(vbTab, Cells), Font, Brushes.Black, e.MarginBounds.Left, Y)
                Y += LineHeight
                PrintRow += 1
            Loop
            e.HasMorePages = PrintRow < Grid.Rows.Count
        End Sub
    End Class

End Namespace
