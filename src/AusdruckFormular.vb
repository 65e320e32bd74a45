' Builds a printable loan summary as a WPF FlowDocument when the form is first shown, then lets
' the user save, reload or print it. All figures are read from MainForm: its loan fields, its fee
' up-down and combo box controls, the rows of DataGridView1 and a snapshot of Chart1. The Shown
' handler assembles the document in a fixed order: logo, creation line, overview table, repayment
' schedule table, chart image. It then hands the document to the hosted FlowDocumentScrollViewer.
' The load, save and print handlers work only on that viewer's document, so they rely on the Shown
' handler having assigned it first.
Imports System.IO
Imports System.Windows
Imports System.Windows.Interop.Imaging
Public Class AusdruckFormular

    ''' <summary>
    ''' Runs once after Load, when MainForm's data is already filled in, and replaces the viewer's
    ''' document with a freshly built one. Each block is appended to flowDoc.Blocks in the order the
    ''' reader sees it, so moving an Add call reorders the printout.
    ''' </summary>
    Private Sub AusdruckFormular_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown


        Dim flowDoc As System.Windows.Documents.FlowDocument = New System.Windows.Documents.FlowDocument()

        'KrEditor Mini Grafik in das Dokument einfügen
        Dim logo As System.Windows.Controls.Image = New System.Windows.Controls.Image
        Dim bmSource As System.Windows.Media.Imaging.BitmapSource
        Dim logoBitmap As Drawing.Bitmap

        ' The resource bitmap is converted to a WPF BitmapSource through its GDI handle, because a
        ' WPF Image cannot take a System.Drawing.Bitmap directly; the empty rectangle means the
        ' whole bitmap is used.
        logoBitmap = My.Resources.Kreditor_Logo
        bmSource = CreateBitmapSourceFromHBitmap(logoBitmap.GetHbitmap(),
                                                 IntPtr.Zero,
                                                 Int32Rect.Empty,
                                                 System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions())
        ' The pixel size of the bitmap is reused as the WPF size in device-independent units, so
        ' the logo appears at its native pixel dimensions only at 96 dpi.
        logo.Width = logoBitmap.Width
        logo.Height = logoBitmap.Height
        logo.HorizontalAlignment = HorizontalAlignment.Left
        logo.Source = bmSource
        ' An Image is a UI element, so it must be wrapped in a BlockUIContainer before it can sit
        ' among the document's blocks.
        flowDoc.Blocks.Add(New Documents.BlockUIContainer(logo))

        'Schriftart festlegen
        flowDoc.FontFamily = New System.Windows.Media.FontFamily("Century Gothic")
        flowDoc.FontSize = 12
        flowDoc.FontStretch = FontStretches.UltraExpanded
        flowDoc.FontStyle = FontStyles.Italic
        flowDoc.FontWeight = FontWeights.UltraBold
        ' Page width of 790 units; the schedule columns further down add up to 715, so that table
        ' fits inside this width.
        flowDoc.PageWidth = 790


        'Erstellungsdatum und -Versionsnummer in den Kopfdaten
        flowDoc.Blocks.Add(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("erstellt am: " & Now & "  mit KrEditor Mini Version " & My.Application.Info.Version.ToString)))

        'Tabelle mit den wichtigsten Daten des Darlehens

        Dim tableAuszahlung As System.Windows.Documents.Table = New System.Windows.Documents.Table
        ' The table is added to the document before it is filled; rows added later still appear
        ' because the table is the same object.
        flowDoc.Blocks.Add(tableAuszahlung)
        ' Five units of spacing between cells give the overview its separated look, unlike the
        ' schedule table, which uses zero.
        tableAuszahlung.CellSpacing = 5

        tableAuszahlung.Columns.Add(New System.Windows.Documents.TableColumn())
        tableAuszahlung.Columns.Add(New System.Windows.Documents.TableColumn())
        'Hintergründe        
        tableAuszahlung.Columns(0).Background = System.Windows.Media.Brushes.Beige
        tableAuszahlung.Columns(1).Background = System.Windows.Media.Brushes.LightSteelBlue

        ' Label column 200 and value column 250 units wide, set in device-independent pixels.
        tableAuszahlung.Columns(0).Width = New GridLength(200) : tableAuszahlung.Columns(1).Width = New GridLength(250)

        ' All rows go into this single row group. Each new row is added first and then fetched
        ' back by the index y, so y must always equal the number of rows minus one.
        tableAuszahlung.RowGroups.Add(New System.Windows.Documents.TableRowGroup())
        tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())

        Dim rowAuszahlung As System.Windows.Documents.TableRow = New System.Windows.Documents.TableRow()
        ' y counts the current row index and starts at the title row 0; every later block
        ' increments it right after adding a row.
        Dim y As Integer = 0


        rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)

        rowAuszahlung.FontSize = 14
        rowAuszahlung.FontWeight = FontWeights.Bold

        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Das Darlehen im Überblick:"))))
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run)))

        ' The title cell spans both columns, is centred and gets a silver background so it reads
        ' as a heading over the two-column list.
        rowAuszahlung.Cells(0).Background = System.Windows.Media.Brushes.Silver : rowAuszahlung.Cells(0).ColumnSpan = 2 : rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Center

        tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
        y = y + 1
        rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Darlehenshöhe:"))))
        rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
        ' FormatCurrency with 2 decimals uses the current culture's currency symbol and
        ' separators, for example 10000 becomes "10.000,00 €" under a German culture.
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.Darlehenskapital, 2)))))
        rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right

        ' The payout starts at the full loan amount and is reduced below by each cost that is
        ' deducted from it. Example: 10000 with a 200 Disagio and a 300 insurance withheld from
        ' the payout ends at 9500.
        Dim Auszahlung As Decimal = MainForm.Darlehenskapital

        tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
        y = y + 1
        rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Darlehensart:"))))
        rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(MainForm.Darlehensart))))
        rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right

        tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
        y = y + 1
        rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Zinssatz pro Jahr:"))))
        rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
        ' The yearly interest rate is shown with four decimals and a percent sign; the value is
        ' printed as stored, not multiplied by 100.
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatNumber(MainForm.Zins, 4) & " %"))))
        rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right

        tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
        y = y + 1
        rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Tilgung pro Jahr:"))))
        rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
        ' The yearly repayment rate is printed with ten decimals and a percent sign, unlike the
        ' interest rate above.
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatNumber(MainForm.Tilgung, 10) & " %"))))
        rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right

        tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
        y = y + 1
        rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Tilgungsintervall:"))))
        rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(MainForm.Tilgungsintervall))))
        rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right


        tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
        y = y + 1
        rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)

        ' The label of this row depends on the loan type string in MainForm.Darlehensart: annuity,
        ' starting instalment or interest instalment. The amount shown next to it is always
        ' MainForm.Rate.
        If MainForm.Darlehensart = "Annuitätendarlehen" Then
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Annuität:"))))
        ElseIf MainForm.Darlehensart = "Tilgungsdarlehen" Then
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Anfangsrate:"))))
        ElseIf MainForm.Darlehensart = "Zinszahlungsdarlehen" Then
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Zinsrate:"))))
        End If

        rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
        rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.Rate, 2)))))
        rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right

        ' Interest-only loans get no "interest until repayment starts" row; for the other types
        ' the amount comes from MainForm.ZinsenbisTilgung.
        If MainForm.Darlehensart <> "Zinszahlungsdarlehen" Then

            tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
            y = y + 1
            rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Zinsen bis Tilgungbeginn:"))))
            rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.ZinsenbisTilgung, 2)))))
            rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right
        End If

        ' These running totals start at zero as VB Decimal locals. Each fee below adds to the
        ' total cost and to exactly one of three buckets: withheld from the payout, added to the
        ' loan, or paid in addition.
        Dim Auszahlung_einbehalten As Decimal
        Dim zusaetzlich_zahlen As Decimal
        Dim auf_Darlehen_aufschlagen As Decimal
        Dim Kreditkosten_gesamt As Decimal

        ' A fee row appears only for a positive amount. Disagio always counts as withheld and
        ' reduces the payout; there is no combo box for how it is settled.
        If MainForm.DisagiobetragNumericUpDown1.Value > 0 Then
            tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
            y = y + 1
            rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Disagio:"))))
            rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.DisagiobetragNumericUpDown1.Value, 2)))))
            rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right
            Auszahlung = Auszahlung - MainForm.DisagiobetragNumericUpDown1.Value
            Auszahlung_einbehalten = Auszahlung_einbehalten + MainForm.DisagiobetragNumericUpDown1.Value
            Kreditkosten_gesamt = Kreditkosten_gesamt + MainForm.DisagiobetragNumericUpDown1.Value
        End If

        ' Agio is treated like Disagio: it is shown, deducted from the payout and added to both
        ' the withheld amount and the total cost.
        If MainForm.AgiobetragNumericUpDown.Value > 0 Then
            tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
            y = y + 1
            rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Agio:"))))
            rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.AgiobetragNumericUpDown.Value, 2)))))
            rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right
            Auszahlung = Auszahlung - MainForm.AgiobetragNumericUpDown.Value
            Auszahlung_einbehalten = Auszahlung_einbehalten + MainForm.AgiobetragNumericUpDown.Value
            Kreditkosten_gesamt = Kreditkosten_gesamt + MainForm.AgiobetragNumericUpDown.Value
        End If

        ' The residual debt insurance is settled according to the text in its combo box. Both "Auf
        ' Darlehen aufschlagen" and "Von Auszahlung einbehalten" lower the payout, but they go
        ' into different buckets. "Zusätzlich zahlen" leaves the payout unchanged. Any other text
        ' affects only the total cost.
        If MainForm.RestschuldversicherungNumericUpDown.Value > 0 Then
            tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
            y = y + 1
            rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Restschuldversicherung:"))))
            rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.RestschuldversicherungNumericUpDown.Value, 2)))))
            rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right
            If MainForm.RestschuldversicherungsverrechnungComboBox.Text = "Auf Darlehen aufschlagen" Then
                auf_Darlehen_aufschlagen = auf_Darlehen_aufschlagen + MainForm.RestschuldversicherungNumericUpDown.Value
                Auszahlung = Auszahlung - MainForm.RestschuldversicherungNumericUpDown.Value
            ElseIf MainForm.RestschuldversicherungsverrechnungComboBox.Text = "Von Auszahlung einbehalten" Then
                Auszahlung_einbehalten = Auszahlung_einbehalten + MainForm.RestschuldversicherungNumericUpDown.Value
                Auszahlung = Auszahlung - MainForm.RestschuldversicherungNumericUpDown.Value
            ElseIf MainForm.RestschuldversicherungsverrechnungComboBox.Text = "Zusätzlich zahlen" Then
                zusaetzlich_zahlen = zusaetzlich_zahlen + MainForm.RestschuldversicherungNumericUpDown.Value
            End If
            ' Added to the total cost whatever the settlement choice, so the total can include
            ' amounts that do not reduce the payout.
            Kreditkosten_gesamt = Kreditkosten_gesamt + MainForm.RestschuldversicherungNumericUpDown.Value
        End If

        ' Credit fees follow the same three-way settlement rules as the insurance, driven by their
        ' own combo box text.
        If MainForm.KreditgebührNumericUpDown.Value > 0 Then
            tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
            y = y + 1
            rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Kreditgebühren:"))))
            rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.KreditgebührNumericUpDown.Value, 2)))))
            rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right
            If MainForm.KreditgebührverrechnungComboBox.Text = "Auf Darlehen aufschlagen" Then
                auf_Darlehen_aufschlagen = auf_Darlehen_aufschlagen + MainForm.KreditgebührNumericUpDown.Value
                Auszahlung = Auszahlung - MainForm.KreditgebührNumericUpDown.Value
            ElseIf MainForm.KreditgebührverrechnungComboBox.Text = "Von Auszahlung einbehalten" Then
                Auszahlung_einbehalten = Auszahlung_einbehalten + MainForm.KreditgebührNumericUpDown.Value
                Auszahlung = Auszahlung - MainForm.KreditgebührNumericUpDown.Value
            ElseIf MainForm.KreditgebührverrechnungComboBox.Text = "Zusätzlich zahlen" Then
                zusaetzlich_zahlen = zusaetzlich_zahlen + MainForm.KreditgebührNumericUpDown.Value
            End If
            Kreditkosten_gesamt = Kreditkosten_gesamt + MainForm.KreditgebührNumericUpDown.Value
        End If

        ' The whole cost summary, including the payout row, appears only when at least one fee was
        ' positive. With no costs the printout shows no payout amount at all. Example: Disagio
        ' 200, insurance 300 withheld, fee 50 paid extra gives costs 550, withheld 500, extra 50
        ' and payout 9500 on a 10000 loan.
        If Kreditkosten_gesamt > 0 Then
            tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
            y = y + 1
            rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Kreditkosten insgesamt:"))))
            rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(Kreditkosten_gesamt, 2)))))
            rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right

            ' Each bucket row is shown only when its sum is positive, so a summary can list
            ' anywhere from none to all three of them before the payout line.
            If auf_Darlehen_aufschlagen > 0 Then
                tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
                y = y + 1
                rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
                rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Auf Darlehen aufgeschlagen:"))))
                rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
                rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(auf_Darlehen_aufschlagen, 2)))))
                rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right
            End If

            If Auszahlung_einbehalten > 0 Then
                tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
                y = y + 1
                rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
                rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Von Auszahlung einbehalten:"))))
                rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
                rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(Auszahlung_einbehalten, 2)))))
                rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right
            End If

            If zusaetzlich_zahlen > 0 Then
                tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
                y = y + 1
                rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
                rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("zusätzlich zu zahlen:"))))
                rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
                rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(zusaetzlich_zahlen, 2)))))
                rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right
            End If

            ' The payout line is always the last row of the overview table and shows the loan
            ' amount minus every deduction made above.
            tableAuszahlung.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
            y = y + 1
            rowAuszahlung = tableAuszahlung.RowGroups(0).Rows(y)
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run("Auszahlungsbetrag:"))))
            rowAuszahlung.Cells(0).TextAlignment = TextAlignment.Left
            rowAuszahlung.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(Auszahlung, 2)))))
            rowAuszahlung.Cells(1).TextAlignment = TextAlignment.Right
        End If



        'Tabelle für den Tilgunsplan erstellen
        Dim Tabelle As Documents.Table = New System.Windows.Documents.Table
        ' The second table holds the repayment schedule copied from MainForm.DataGridView1; row 0
        ' is the header and grid row n becomes table row n + 1.
        flowDoc.Blocks.Add(Tabelle)
        Dim KopfZeile As Documents.TableRow
        ' Zero cell spacing lets the header borders touch, so the columns form a continuous grid.
        Tabelle.CellSpacing = 0

        'Spaltenüberschriften und Anzahl der Spalten
        Tabelle.RowGroups.Add(New System.Windows.Documents.TableRowGroup())
        Tabelle.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())

        KopfZeile = Tabelle.RowGroups(0).Rows(0)
        ' Exactly eight columns are created, and their headers are taken from the first eight
        ' DataGridView1 columns, so the grid must have at least eight. Font size and weight are
        ' set on the header row, and setting them again on every pass has no further effect.
        For n As Integer = 0 To 7
            Tabelle.Columns.Add(New System.Windows.Documents.TableColumn())

            KopfZeile.FontSize = 12
            KopfZeile.FontWeight = FontWeights.Bold
            Tabelle.Columns(n).Background = System.Windows.Media.Brushes.White
            KopfZeile.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(MainForm.DataGridView1.Columns(n).HeaderText))))
            KopfZeile.Cells(n).TextAlignment = TextAlignment.Center
            KopfZeile.Cells(n).BorderBrush = System.Windows.Media.Brushes.SteelBlue
            KopfZeile.Cells(n).BorderThickness = New Thickness(1, 1, 1, 1)
        Next

        ' Column widths total 40 + 75 + 6 × 100 = 715 units; the narrow first two columns suit the
        ' running number and the date.
        Tabelle.Columns(0).Width = New GridLength(40) : Tabelle.Columns(1).Width = New GridLength(75) : Tabelle.Columns(2).Width = New GridLength(100) : Tabelle.Columns(3).Width = New GridLength(100) : Tabelle.Columns(4).Width = New GridLength(100)
        Tabelle.Columns(5).Width = New GridLength(100) : Tabelle.Columns(6).Width = New GridLength(100) : Tabelle.Columns(7).Width = New GridLength(100)


        'Tabelleninhalte erstellen

        For n As Integer = 0 To MainForm.DataGridView1.Rows.Count - 1
            Tabelle.RowGroups(0).Rows.Add(New System.Windows.Documents.TableRow())
            Dim eintragInZeile As Documents.TableRow
            ' The offset of one skips the header row that was added before the loop.
            eintragInZeile = Tabelle.RowGroups(0).Rows(n + 1)

            eintragInZeile.FontSize = 12

            eintragInZeile.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatNumber(MainForm.DataGridView1(0, n).Value, 0)))))
            eintragInZeile.Cells(0).TextAlignment = TextAlignment.Center

            eintragInZeile.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatDateTime(MainForm.DataGridView1(1, n).Value, DateFormat.ShortDate)))))
            eintragInZeile.Cells(1).TextAlignment = TextAlignment.Center

            eintragInZeile.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.DataGridView1(2, n).Value, 2)))))
            eintragInZeile.Cells(2).TextAlignment = TextAlignment.Right

            eintragInZeile.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.DataGridView1(3, n).Value, 2)))))
            eintragInZeile.Cells(3).TextAlignment = TextAlignment.Right

            eintragInZeile.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.DataGridView1(4, n).Value, 2)))))
            eintragInZeile.Cells(4).TextAlignment = TextAlignment.Right

            eintragInZeile.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.DataGridView1(5, n).Value, 2)))))
            eintragInZeile.Cells(5).TextAlignment = TextAlignment.Right

            eintragInZeile.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.DataGridView1(6, n).Value, 2)))))
            eintragInZeile.Cells(6).TextAlignment = TextAlignment.Right

            eintragInZeile.Cells.Add(New System.Windows.Documents.TableCell(New System.Windows.Documents.Paragraph(New System.Windows.Documents.Run(FormatCurrency(MainForm.DataGridView1(7, n).Value, 2)))))
            eintragInZeile.Cells(7).TextAlignment = TextAlignment.Right
        Next



        'Chart aufzeichenn
        Dim sizeChart As New Drawing.Rectangle
        Dim logoChart As System.Windows.Controls.Image = New System.Windows.Controls.Image
        Dim bmSourceChart As System.Windows.Media.Imaging.BitmapSource
        Dim imageChart As Drawing.Bitmap

        ' Chart1 is drawn into the blank chart resource bitmap, so the size of that resource sets
        ' the size of the snapshot.
        imageChart = My.Resources.Chart_Blanko
        sizeChart.Height = imageChart.Height
        sizeChart.Width = imageChart.Width
        MainForm.Chart1.DrawToBitmap(imageChart, sizeChart)

        ' The chart bitmap goes through the same GDI handle conversion as the logo so a WPF Image
        ' can show it.
        bmSourceChart = CreateBitmapSourceFromHBitmap(imageChart.GetHbitmap(),
                                                 IntPtr.Zero,
                                                 Int32Rect.Empty,
                                                 System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions())


        ' The chart is shown at a fixed 900 × 450 units whatever the bitmap's pixel size, so the
        ' snapshot is stretched to that box and is wider than the 790 unit page width.
        logoChart.Width = 900
        logoChart.Height = 450
        logoChart.HorizontalAlignment = HorizontalAlignment.Left
        logoChart.Source = bmSourceChart
        flowDoc.Blocks.Add(New Documents.BlockUIContainer(logoChart))

        ' The document is handed to the viewer only at the end, once it is complete; until then
        ' the viewer keeps whatever document it had before.
        FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Document = flowDoc


    End Sub

    ''' <summary>
    ''' Closes only this form; MainForm and its data stay as they are.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' Shared by the button and the menu item. It replaces the content currently shown with a
    ''' document saved earlier.
    ''' </summary>
    Private Sub LoadButton_Click(sender As Object, e As EventArgs) Handles LoadButton.Click, LadenToolStripMenuItem.Click

        'Flußdokument laden
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim fileName As String = OpenFileDialog1.FileName
            ' Nothing happens if the user cancels the dialog or the chosen file does not exist.
            If File.Exists(fileName) Then
                ' The range covers the whole current document, so loading replaces all of its
                ' content rather than inserting at a position. This needs the viewer's document to
                ' have been set by the Shown handler.
                Dim textRange As Documents.TextRange = New Documents.TextRange(FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Document.ContentStart, FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Document.ContentEnd)
                Using fStream As FileStream = New FileStream(fileName, FileMode.OpenOrCreate)
                    ' The file is read as a XamlPackage, the same format Save writes, so files
                    ' from the save handler can be read back, including the embedded images.
                    textRange.Load(fStream, DataFormats.XamlPackage)
                End Using

            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the button and the save menu item; it writes the whole document shown in the
    ''' viewer to the file the user picks.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click, SpeichernToolStripMenuItem.Click

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim fileName As String = SaveFileDialog1.FileName

            Dim textRange As Documents.TextRange = New Documents.TextRange(FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Document.ContentStart, FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Document.ContentEnd)
            ' FileMode.Create overwrites an existing file completely, so an older, larger file
            ' leaves no trailing bytes behind.
            Using fStream As FileStream = New FileStream(fileName, FileMode.Create)
                ' XamlPackage stores the document content together with its images in one file,
                ' which the load handler reads back with the same format.
                textRange.Save(fStream, DataFormats.XamlPackage)
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Shared by the button and the print menu item.
    ''' </summary>
    Private Sub DruckenButton_Click(sender As Object, e As EventArgs) Handles DruckenButton.Click, DruckenToolStripMenuItem.Click

        ' FlowDocumentScrollViewer.Print opens the standard print dialog and prints the document
        ' currently in the viewer, including any content loaded from a file.
        FlowDocViewerUserControl11.FlowDocumentScrollViewer1.Print()

    End Sub

    Private Sub AusdruckFormular_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
