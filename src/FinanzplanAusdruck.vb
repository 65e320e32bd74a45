' Builds a printable WPF FlowDocument from three grids and a chart on MainForm, then shows it in a
' FlowDocumentScrollViewer hosted in a user control. The Shown handler reads the grids and the
' chart directly through MainForm, so they must already be filled when this form opens. It adds a
' logo, a creation line, three tables and a chart image, in that order, and then assigns the
' document to the viewer. The load, save and print handlers all act on the document the viewer
' holds at that moment, so they rely on Shown having run first. Saving and loading use a TextRange
' over the whole document and the XamlPackage format, so a saved file can be loaded back.
Imports System.IO
Imports System.Windows
Imports System.Windows.Documents
Imports System.Windows.Media

Public Class FinanzplanAusdruck

    ''' <summary>
    ''' Each table gets a bold, bordered header row at index 0, and the data rows for that table are
    ''' appended after it.
    ''' </summary>
    Private Sub FinanzplanAusdruck_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        Dim Spalte As Integer

        Dim doc As New FlowDocument
        Dim p As New Paragraph
        Dim LogoQuelle As System.Windows.Media.Imaging.BitmapSource
        Dim LogoBild As New System.Windows.Controls.Image
        Dim Logo As Bitmap = My.Resources.Kreditor_Logo

        ' FlowDocument can only host WPF images, so the WinForms Bitmap is turned into a WPF
        ' BitmapSource through its GDI handle, without any cropping or resizing options.
        LogoQuelle = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(Logo.GetHbitmap,
                                                                        IntPtr.Zero,
                                                                        System.Windows.Int32Rect.Empty,
                                                                        System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions)


        ' The image element takes the logo's pixel width and height, so the logo appears at its
        ' resource size.
        LogoBild.Width = Logo.Width
        LogoBild.Height = Logo.Height
        LogoBild.HorizontalAlignment = Windows.HorizontalAlignment.Left
        LogoBild.Source = LogoQuelle

        doc.Blocks.Add(New BlockUIContainer(LogoBild))
        ' These font settings apply to the whole document and are inherited. The table rows later
        ' set their own size of 10, so the size of 6 mainly affects the creation line.
        doc.FontFamily = New System.Windows.Media.FontFamily("Century Gothic")
        doc.FontSize = 6
        doc.FontStretch = FontStretches.UltraExpanded
        doc.FontStyle = FontStyles.Italic
        doc.FontWeight = FontWeights.UltraBold
        ' The column widths set below add up to 750 for the first table, 740 for the second and
        ' 745 for the third, so each table fits inside this page width.
        doc.PageWidth = 790
        ' Now is turned into text with the current culture's date and time format, and it is
        ' followed by the application's assembly version.
        doc.Blocks.Add(New Paragraph(New Run("erstellt am: " & Now & "  mit KrEditor Mini Version " & My.Application.Info.Version.ToString)))

        Dim row0 As New TableRow
        Dim table0 As New Table
        Dim Tabellenspalte0 As Integer = 0
        doc.Blocks.Add(table0)
        table0.CellSpacing = 0
        table0.RowGroups.Add(New TableRowGroup)
        table0.RowGroups(0).Rows.Add(New TableRow)

        row0 = table0.RowGroups(0).Rows(0)

        ' The loop covers grid columns 0 to 12 but skips 1, 2 and 6, which leaves 10 table
        ' columns. Grid columns 1 and 2 are printed together in a banner row for each entry, and
        ' grid column 6 is not printed at all.
        For Spalte = 0 To 12
            If Spalte <> 6 And Spalte <> 1 And Spalte <> 2 Then
                table0.Columns.Add(New TableColumn)
                row0.FontSize = 10
                row0.FontWeight = FontWeights.Bold
                table0.Columns(Tabellenspalte0).Background = Brushes.White
                ' Spalte indexes the grid column and Tabellenspalte0 the table column. The two
                ' differ once a column has been skipped.
                row0.Cells.Add(New TableCell(New Paragraph(New Run(MainForm.Finanzierungsbausteine_DataGridView2.Columns(Spalte).HeaderText))))
                row0.Cells(Tabellenspalte0).TextAlignment = TextAlignment.Center
                row0.Cells(Tabellenspalte0).BorderBrush = Brushes.SteelBlue
                row0.Cells(Tabellenspalte0).BorderThickness = New Thickness(1, 1, 1, 1)
                Tabellenspalte0 += 1
            End If
        Next

        ' These widths are set by table column index 0 to 9. They depend on the loop above
        ' creating exactly 10 columns, or the indexer fails.
        table0.Columns(0).Width = New GridLength(50)
        table0.Columns(1).Width = New GridLength(70)
        table0.Columns(2).Width = New GridLength(70)
        table0.Columns(3).Width = New GridLength(70)
        table0.Columns(4).Width = New GridLength(100)
        table0.Columns(5).Width = New GridLength(90)
        table0.Columns(6).Width = New GridLength(90)
        table0.Columns(7).Width = New GridLength(70)
        table0.Columns(8).Width = New GridLength(70)
        table0.Columns(9).Width = New GridLength(70)

        Dim LastRow As Integer
        ' If the grid has no rows, LastRow is -1, the loop does not run, and only the header row
        ' is printed.
        LastRow = MainForm.Finanzierungsbausteine_DataGridView2.Rows.Count - 1

        For y = 0 To LastRow

            Dim row0a As TableRow

            table0.RowGroups(0).Rows.Add(New TableRow)
            ' Each grid row produces two table rows: a banner at y*2+1 and a detail row at y*2+2.
            ' For example, y=0 fills rows 1 and 2, and y=1 fills rows 3 and 4, after header row 0.
            row0a = table0.RowGroups(0).Rows(y * 2 + 1)

            ' The banner text joins the values of grid columns 1 and 2 with two spaces between
            ' them.
            row0a.Cells.Add(New TableCell(New Paragraph(New Run(MainForm.Finanzierungsbausteine_DataGridView2(1, y).Value + "  " + MainForm.Finanzierungsbausteine_DataGridView2(2, y).Value))))
            row0a.Cells(0).TextAlignment = TextAlignment.Left
            row0a.FontSize = 10
            row0a.Cells(0).Background = Brushes.Silver
            ' With a span of 10, the banner cell runs across every table column. The centre
            ' alignment set next replaces the left alignment set just above, because the later
            ' setting wins.
            row0a.Cells(0).ColumnSpan = 10
            row0a.Cells(0).TextAlignment = TextAlignment.Center

            table0.RowGroups(0).Rows.Add(New TableRow)
            row0a = table0.RowGroups(0).Rows(y * 2 + 2)

            row0a.FontSize = 10
            ' Cells are aligned by the index they get from the order of the Add calls, so adding,
            ' removing or reordering a cell shifts every alignment after it.
            row0a.Cells.Add(New TableCell(New Paragraph(New Run(MainForm.Finanzierungsbausteine_DataGridView2(0, y).Value))))
            row0a.Cells(0).TextAlignment = TextAlignment.Center
            row0a.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.Finanzierungsbausteine_DataGridView2(3, y).Value, 2)))))
            row0a.Cells(1).TextAlignment = TextAlignment.Right
            ' FormatPercent multiplies by 100 and shows six decimals, so 0.0125 prints as 1.250000
            ' followed by the culture's percent sign.
            row0a.Cells.Add(New TableCell(New Paragraph(New Run(FormatPercent(MainForm.Finanzierungsbausteine_DataGridView2(4, y).Value, 6)))))
            row0a.Cells(2).TextAlignment = TextAlignment.Right
            row0a.Cells.Add(New TableCell(New Paragraph(New Run(FormatPercent(MainForm.Finanzierungsbausteine_DataGridView2(5, y).Value, 6)))))
            row0a.Cells(3).TextAlignment = TextAlignment.Right
            row0a.Cells.Add(New TableCell(New Paragraph(New Run(MainForm.Finanzierungsbausteine_DataGridView2(7, y).Value))))
            row0a.Cells(4).TextAlignment = TextAlignment.Center
            ' Both date columns use the system's short date pattern.
            row0a.Cells.Add(New TableCell(New Paragraph(New Run(FormatDateTime(MainForm.Finanzierungsbausteine_DataGridView2(8, y).Value, vbShortDate)))))
            row0a.Cells(5).TextAlignment = TextAlignment.Center
            row0a.Cells.Add(New TableCell(New Paragraph(New Run(FormatDateTime(MainForm.Finanzierungsbausteine_DataGridView2(9, y).Value, vbShortDate)))))
            row0a.Cells(6).TextAlignment = TextAlignment.Center
            ' This column is printed as a plain number with four decimals and the culture's digit
            ' grouping.
            row0a.Cells.Add(New TableCell(New Paragraph(New Run(FormatNumber(MainForm.Finanzierungsbausteine_DataGridView2(10, y).Value, 4)))))
            row0a.Cells(7).TextAlignment = TextAlignment.Right
            row0a.Cells.Add(New TableCell(New Paragraph(New Run(MainForm.Finanzierungsbausteine_DataGridView2(11, y).Value))))
            row0a.Cells(8).TextAlignment = TextAlignment.Center
            ' FormatCurrency uses the current culture's currency symbol and two decimals.
            row0a.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.Finanzierungsbausteine_DataGridView2(12, y).Value, 2)))))
            row0a.Cells(9).TextAlignment = TextAlignment.Right

        Next


        '*******************************************************************************

        Dim table1 As New Table
        Dim row1 As TableRow
        Dim Tabellenspalte1 As Integer = 0

        doc.Blocks.Add(table1)
        table1.CellSpacing = 0
        table1.RowGroups.Add(New TableRowGroup)
        table1.RowGroups(0).Rows.Add(New TableRow)

        row1 = table1.RowGroups(0).Rows(0)

        ' The second table copies grid columns 0 to 7 one to one, so Tabellenspalte1 always equals
        ' Spalte here.
        For Spalte = 0 To 7

            table1.Columns.Add(New TableColumn)

            row1.FontSize = 10
            row1.FontWeight = FontWeights.Bold

            table1.Columns(Tabellenspalte1).Background = Brushes.White

            row1.Cells.Add(New TableCell(New Paragraph(New Run(MainForm.FinPlanAuszahlungenDataGridView.Columns(Spalte).HeaderText))))
            row1.Cells(Tabellenspalte1).TextAlignment = TextAlignment.Center
            row1.Cells(Tabellenspalte1).BorderBrush = Brushes.SteelBlue
            row1.Cells(Tabellenspalte1).BorderThickness = New Thickness(1, 1, 1, 1)

            Tabellenspalte1 += 1

        Next
        ' These widths match the 8 columns created above, at indexes 0 to 7.
        table1.Columns(0).Width = New GridLength(50)
        table1.Columns(1).Width = New GridLength(125)
        table1.Columns(2).Width = New GridLength(70)
        table1.Columns(3).Width = New GridLength(125)
        table1.Columns(4).Width = New GridLength(100)
        table1.Columns(5).Width = New GridLength(100)
        table1.Columns(6).Width = New GridLength(70)
        table1.Columns(7).Width = New GridLength(100)

        Dim LastRow1 As Integer

        ' An empty grid again leaves only the header row.
        LastRow1 = MainForm.FinPlanAuszahlungenDataGridView.Rows.Count - 1


        For y = 0 To LastRow1

            '------------------------------------------------**************************************

            table1.RowGroups(0).Rows.Add(New TableRow)
            ' Two rows are added for each grid row, but only the second one, at y*2+2, gets cells.
            ' The row at y*2+1 stays empty and separates the entries.
            row1 = table1.RowGroups(0).Rows(y * 2 + 1)

            table1.RowGroups(0).Rows.Add(New TableRow)
            row1 = table1.RowGroups(0).Rows(y * 2 + 2)

            row1.FontSize = 10
            '---------------------------------------------------------Laufzeitauszahlungsplan-------------------------------------


            row1.Cells.Add(New TableCell(New Paragraph(New Run(MainForm.FinPlanAuszahlungenDataGridView(0, y).Value))))
            ' Column 0 is centred and the remaining columns are right-aligned, with cell indexes
            ' following the order of the Add calls.
            row1.Cells(0).TextAlignment = TextAlignment.Center
            row1.Cells.Add(New TableCell(New Paragraph(New Run(MainForm.FinPlanAuszahlungenDataGridView(1, y).Value))))
            row1.Cells(1).TextAlignment = TextAlignment.Right

            ' The date in grid column 2 uses the system's short date pattern.
            row1.Cells.Add(New TableCell(New Paragraph(New Run(FormatDateTime(MainForm.FinPlanAuszahlungenDataGridView(2, y).Value, vbShortDate)))))
            row1.Cells(2).TextAlignment = TextAlignment.Right
            row1.Cells.Add(New TableCell(New Paragraph(New Run(MainForm.FinPlanAuszahlungenDataGridView(3, y).Value))))
            row1.Cells(3).TextAlignment = TextAlignment.Right
            row1.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.FinPlanAuszahlungenDataGridView(4, y).Value, 2)))))
            row1.Cells(4).TextAlignment = TextAlignment.Right
            row1.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.FinPlanAuszahlungenDataGridView(5, y).Value, 2)))))
            row1.Cells(5).TextAlignment = TextAlignment.Right
            ' FormatPercent with six decimals, as in the first table.
            row1.Cells.Add(New TableCell(New Paragraph(New Run(FormatPercent(MainForm.FinPlanAuszahlungenDataGridView(6, y).Value, 6)))))
            row1.Cells(6).TextAlignment = TextAlignment.Right
            row1.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.FinPlanAuszahlungenDataGridView(7, y).Value, 2)))))
            row1.Cells(7).TextAlignment = TextAlignment.Right

        Next


        '*******************************************************************************

        Dim table2 As New Table
        Dim row2 As TableRow

        doc.Blocks.Add(table2)
        table2.CellSpacing = 0
        table2.RowGroups.Add(New TableRowGroup)
        table2.RowGroups(0).Rows.Add(New TableRow)

        row2 = table2.RowGroups(0).Rows(0)

        ' No grid column is skipped here, so all 9 columns are copied and the header uses the same
        ' index for the grid and the table.
        For Spalte = 0 To 8

            table2.Columns.Add(New TableColumn)

            row2.FontSize = 10
            row2.FontWeight = FontWeights.Bold

            ' No columns are skipped here, so Spalte serves as both the grid index and the table
            ' index for all 9 columns.
            table2.Columns(Spalte).Background = Brushes.White

            row2.Cells.Add(New TableCell(New Paragraph(New Run(MainForm.GesamtPlanDataGridView3.Columns(Spalte).HeaderText))))
            row2.Cells(Spalte).TextAlignment = TextAlignment.Center
            row2.Cells(Spalte).BorderBrush = Brushes.SteelBlue
            row2.Cells(Spalte).BorderThickness = New Thickness(1, 1, 1, 1)

        Next

        ' These widths cover the 9 columns created above, at indexes 0 to 8.
        table2.Columns(0).Width = New GridLength(60)
        table2.Columns(1).Width = New GridLength(85)
        table2.Columns(2).Width = New GridLength(85)
        table2.Columns(3).Width = New GridLength(85)
        table2.Columns(4).Width = New GridLength(85)
        table2.Columns(5).Width = New GridLength(85)
        table2.Columns(6).Width = New GridLength(90)
        table2.Columns(7).Width = New GridLength(85)
        table2.Columns(8).Width = New GridLength(85)

        Dim LastRow2 As Integer
        LastRow2 = MainForm.GesamtPlanDataGridView3.Rows.Count - 1

        ' Unlike the two tables before it, this one adds a single table row for each grid row, at
        ' index y+1 after the header.
        For y = 0 To LastRow2

            table2.RowGroups(0).Rows.Add(New TableRow)
            row2 = table2.RowGroups(0).Rows(y + 1)

            row2.FontSize = 10

            ' The format string prints the month as two digits and the year as four, separated by
            ' a literal dot.
            row2.Cells.Add(New TableCell(New Paragraph(New Run(Format(MainForm.GesamtPlanDataGridView3(0, y).Value, "MM.yyyy")))))
            row2.Cells(0).TextAlignment = TextAlignment.Center

            ' Grid columns 1 to 8 are all printed as currency with two decimals.
            row2.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.GesamtPlanDataGridView3(1, y).Value, 2)))))
            row2.Cells(1).TextAlignment = TextAlignment.Right
            row2.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.GesamtPlanDataGridView3(2, y).Value, 2)))))
            row2.Cells(2).TextAlignment = TextAlignment.Right
            row2.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.GesamtPlanDataGridView3(3, y).Value, 2)))))
            row2.Cells(3).TextAlignment = TextAlignment.Right
            row2.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.GesamtPlanDataGridView3(4, y).Value, 2)))))
            row2.Cells(4).TextAlignment = TextAlignment.Right
            row2.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.GesamtPlanDataGridView3(5, y).Value, 2)))))
            row2.Cells(5).TextAlignment = TextAlignment.Right
            row2.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.GesamtPlanDataGridView3(6, y).Value, 2)))))
            row2.Cells(6).TextAlignment = TextAlignment.Right
            row2.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.GesamtPlanDataGridView3(7, y).Value, 2)))))
            row2.Cells(7).TextAlignment = TextAlignment.Right
            row2.Cells.Add(New TableCell(New Paragraph(New Run(FormatCurrency(MainForm.GesamtPlanDataGridView3(8, y).Value, 2)))))
            row2.Cells(8).TextAlignment = TextAlignment.Right

        Next

        '*******************************************************************************

        Dim rectangle As System.Drawing.Rectangle
        Dim ChartBitmap As Bitmap
        Dim ChartQuelle As System.Windows.Media.Imaging.BitmapSource
        Dim ChartBild As System.Windows.Controls.Image

        ChartBild = New System.Windows.Controls.Image
        ' The resource bitmap serves as the canvas. Its size sets the drawing area, and the
        ' rectangle keeps its default X and Y of 0.
        ChartBitmap = My.Resources.Chart_Blanko
        rectangle.Height = ChartBitmap.Height
        rectangle.Width = ChartBitmap.Width
        ' DrawToBitmap renders the chart control into the canvas bitmap within that rectangle.
        MainForm.FinanzierungsplanChart3.DrawToBitmap(ChartBitmap, rectangle)

        ' The chart goes through the same WPF conversion as the logo.
        ChartQuelle = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(ChartBitmap.GetHbitmap,
                                                                       IntPtr.Zero,
                                                                       System.Windows.Int32Rect.Empty,
                                                                       System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions)

        ' The image is shown at 900 by 450 whatever the canvas size, so WPF scales the chart to
        ' fit that box.
        ChartBild.Width = 900
        ChartBild.Height = 450
        ChartBild.HorizontalAlignment = Windows.HorizontalAlignment.Left
        ChartBild.Source = ChartQuelle

        ' After the chart image is added, the finished document is assigned to the viewer, which
        ' replaces whatever it showed before.
        doc.Blocks.Add(New BlockUIContainer(ChartBild))


        '*******************************************************************************

        FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Document = doc

    End Sub


    ''' <summary>
    ''' Closes only this preview form, not MainForm.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both the button and the menu item run this handler. The file's content replaces the document
    ''' shown in the viewer.
    ''' </summary>
    Private Sub LoadButton_Click(sender As System.Object, e As System.EventArgs) Handles LoadButton.Click, LadenToolStripMenuItem.Click

        '*******************************************************************
        ' Anzeigedialog für Laden eines Flussdokumentes aufrufen und verarbeiten
        '*******************************************************************
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim chosenFile As String
            chosenFile = OpenFileDialog1.FileName

            ' OpenOrCreate is used below, so without this check a missing name would create an
            ' empty file. With the check in place, only an existing file is opened.
            If (System.IO.File.Exists(chosenFile)) Then
                ' The range runs from the start to the end of the viewer's current document, so a
                ' document must already be assigned, which Shown does.
                Dim LoadTextRange As TextRange = New TextRange(FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Document.ContentStart, FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Document.ContentEnd)

                Using fStream As System.IO.FileStream = New System.IO.FileStream(chosenFile, FileMode.OpenOrCreate)

                    ' This must use the same XamlPackage format that the save handler writes, or
                    ' the file cannot be read back.
                    LoadTextRange.Load(fStream, System.Windows.DataFormats.XamlPackage)

                End Using
            End If

        End If
    End Sub

    ''' <summary>
    ''' The whole viewer document is written to the chosen file. Nothing happens if the dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click, SpeichernToolStripMenuItem.Click
        '*******************************************************************
        ' Anzeigedialog für Speichern eines Flussdokumentes aufrufen und verarbeiten
        '*******************************************************************

        Dim fStream As System.IO.FileStream
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim chosenFile As String
            chosenFile = SaveFileDialog1.FileName

            Dim SaveTextRange As TextRange = New TextRange(FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Document.ContentStart, FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Document.ContentEnd)

            ' FileMode.Create overwrites an existing file of the same name from its start.
            fStream = New System.IO.FileStream(chosenFile, FileMode.Create)
            ' The Using block closes the stream even if Save throws.
            Using fStream

                SaveTextRange.Save(fStream, System.Windows.DataFormats.XamlPackage)

            End Using

        End If
    End Sub

    ''' <summary>
    ''' The viewer's Print shows the standard print dialog and prints the document it currently
    ''' holds.
    ''' </summary>
    Private Sub DruckenButton_Click(sender As System.Object, e As System.EventArgs) Handles DruckenButton.Click, DruckenToolStripMenuItem.Click


        Me.FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Print()

    End Sub

End Class
