<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each Friend WithEvents field can be reached from any code in the same assembly. Because it
    ''' is WithEvents, assigning a new control instance to it detaches handlers bound with Handles
    ''' from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents KreditgebührverrechnungComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GebührenGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Kreditgebühr_Prozent_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Restschuldvers_in_Prozent_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents RestschuldversicherungNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents RestschuldversicherungsverrechnungComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents HilfedateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DateiToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DruckenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BeendenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoÜberKreditorToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Finanzierungsbausteine_DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents GesamtPlanDataGridView3 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The Chart type comes from System.Windows.Forms.DataVisualization, so the project must
    ''' reference that assembly for these fields and the designer code that builds them to compile.
    ''' </summary>
    Friend WithEvents FinanzierungsplanChart3 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Darlehen_übernehmen_Button As System.Windows.Forms.Button
    Friend WithEvents FinanzplanDrucken As System.Windows.Forms.Button
    Friend WithEvents NachUpdateSuchenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Darlehensart_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BRSTZinsDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents BRST_ZinsUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents BRST_Zins_Verrechnung_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Zinsen_bis_Tilgung_Verrechnung_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Tilgung_sofort_CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents AuszahlungenDataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents EinstellungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandartDarlehenÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandartdarlehenFestlegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinPlanAuszahlungenDataGridView As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The grid columns are held as fields so code can address a column by reference instead of by
    ''' index or name string, which keeps working if the columns are reordered.
    ''' </summary>
    Friend WithEvents DGV2_Laufzeitintervall As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_Restdarlehen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_Disagio_Proz As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewCheckBoxColumn cell holds a check value rather than text, so code reading it
    ''' must handle a boolean-like value; the same applies to the columns declared at 72 and 73.
    ''' </summary>
    Friend WithEvents DGV2_DisagioFinanziert As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV2_Disagiobetrag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_AgioProz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_Agiobetrag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_KreditgebührProz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_Kreditgebührbetrag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_KreditgebVerrechnung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_RestschuldversProz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_RestschuldversicherungBetrag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_Restschuldversicherungsverrechnung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_Auszahlungsanzahl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_BRST_Zinssatz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_BRSTZInsen_Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_BRSTZins_Verrechnung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_Höhe_erste_Rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_Zinsen_bis_Tilgung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_BRSTZ_verzinsen As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV2_Zinseszins_berechnen As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can read and update the
    ''' controls above directly without Invoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    Public Const m_lKeyID As System.UInt32 = 1050728400

    Public Const m_nProgramID As Integer = 0

    Public Const m_lKeyIDEx1 As System.UInt32 = 720932689

    ''' <summary>
    ''' Like Uc below, this stays Nothing until code assigns it.
    ''' </summary>
    Public UpdateResProc As UpdateCheck.evResultProc
    ''' <summary>
    ''' Uc is not declared WithEvents, so Handles clauses cannot bind to it; any events it raises
    ''' must be wired with AddHandler.
    ''' </summary>
    Public Uc As UpdateCheck

    ''' <summary>
    ''' In a VB declaration list every name takes the trailing As type, so all names on this line
    ''' are Decimal and start at 0. Decimal keeps base-ten amounts exact, so sums of currency values
    ''' avoid binary floating-point rounding. Most values here have a counterpart of the same type
    ''' whose name ends in _alt.
    ''' </summary>
    Public Darlehenskapital, Zins, Tilgung, Rate, Disagio, disagio_alt, Disagiobetrag, disagiobetrag_alt, gewünschte_Laufzeit, Agio, agio_alt, Agiobetrag, agiobetrag_alt, Kreditgebühr_Prozent, Kreditgebühr_Prozent_alt, Kreditgebührbetrag, Kreditgebührbetrag_alt, Restschuldvers_Prozent, Restschuldvers_Prozent_alt, Restschuldvers_Betrag, Restschuldvers_Betrag_alt, ZinsenbisTilgung As Decimal
    ''' <summary>
    ''' All six are String and start as Nothing. The VB = operator treats Nothing as equal to "", so
    ''' a comparison against an empty string succeeds before anything is assigned.
    ''' </summary>
    Public Darlehensart, Tilgungsintervall, Laufzeitintervall, Kreditgebühr_Auswahl, Restschuldvers_Auswahl, Restschuldvers_Auswahl_alt As String
    ''' <summary>
    ''' Both start at DateTime.MinValue, so code that reads them before assignment gets that value,
    ''' not the current date.
    ''' </summary>
    Public Datum_Vollauszahlung, Tilgungsbeginn As DateTime
    Public Laufzeit_bis_Tilgung, Restdarlehen As Decimal
    ''' <summary>
    ''' UInteger cannot hold a negative count. With VB's default overflow checking, subtracting 1
    ''' from 0 throws OverflowException instead of wrapping; the same holds for Auszahlungen_Anzahl.
    ''' </summary>
    Public Bausteinanzahl As UInteger
    Public Tilgung_Rückzahlung As Decimal
    Public TilgungVerrechnungSofort As Boolean
    Public Auszahlungen_Anzahl As UInteger
    ''' <summary>
    ''' Both amounts are Decimal and start at 0, while BRSTZins_Datum on the next line starts at
    ''' DateTime.MinValue.
    ''' </summary>
    Public BRSTZins, BRSZins_Betrag As Decimal
    Public BRSTZins_Datum As Date
    ''' <summary>
    ''' Like the strings above, these start as Nothing, so comparing them to "" with = yields True
    ''' until a value is set.
    ''' </summary>
    Public BRSTZins_Zahlung, ZinsenbisTilgung_Zahlung, Erste_Rate_Zahlung As String
    ''' <summary>
    ''' This is a signed Integer, unlike the unsigned counts above, so it can hold negative values.
    ''' </summary>
    Public TilgungsplanOffset As Integer
    Public Zins_Zuzuschlagen, BRSZ_Zuzuschlagen As Decimal

    ''' <summary>
    ''' Both flags start False, so until they are set, any branch that depends on them takes its
    ''' False path.
    ''' </summary>
    Public BRSZ_verzinsen As Boolean
    Public Zinseszins_berechnen As Boolean
    Public Darlehen_BackUp As Darlehen_Datas

    'neue_Auszahlung-Variablen:
    Public nA_Datum As Date
    ''' <summary>
    ''' Together with nA_Datum, these fields start at their type defaults: the date at
    ''' DateTime.MinValue, the text as Nothing and the amount at 0.
    ''' </summary>
    Public nA_Text As String
    Public nA_Betrag As Decimal


End Class
