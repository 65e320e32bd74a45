<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents DGV2_Laufzeitintervall As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_Restdarlehen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV2_Disagio_Proz As System.Windows.Forms.DataGridViewTextBoxColumn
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
    ''' Tick runs on the UI thread, so the handler can touch controls directly, but the form stops
    ''' responding while it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Const values are copied into every assembly that uses them at compile time, so a change
    ''' takes effect there only after rebuilding. The literal must fit UInt32 (0 to 4294967295).
    ''' </summary>
    Public Const m_lKeyID As System.UInt32 = 1050728400

    Public Const m_nProgramID As Integer = 0

    ''' <summary>
    ''' Same compile-time copying applies here as for the other constants.
    ''' </summary>
    Public Const m_lKeyIDEx1 As System.UInt32 = 720932689

    Public UpdateResProc As UpdateCheck.evResultProc
    ''' <summary>
    ''' Uc stays Nothing until assigned, so any member access before then throws
    ''' NullReferenceException.
    ''' </summary>
    Public Uc As UpdateCheck

    ''' <summary>
    ''' All of these start at 0. Decimal division by zero throws DivideByZeroException (Double would
    ''' give Infinity instead), so dividing by Zins, Rate or gewünschte_Laufzeit before they are set
    ''' fails. Decimal is base 10, so 0.10 + 0.20 is exactly 0.30. Mixing Double values into these
    ''' sums brings binary rounding back.
    ''' </summary>
    Public Darlehenskapital, Zins, Tilgung, Rate, Disagio, disagio_alt, Disagiobetrag, disagiobetrag_alt, gewünschte_Laufzeit, Agio, agio_alt, Agiobetrag, agiobetrag_alt, Kreditgebühr_Prozent, Kreditgebühr_Prozent_alt, Kreditgebührbetrag, Kreditgebührbetrag_alt, Restschuldvers_Prozent, Restschuldvers_Prozent_alt, Restschuldvers_Betrag, Restschuldvers_Betrag_alt, ZinsenbisTilgung As Decimal
    ''' <summary>
    ''' These strings are Nothing until assigned. Comparing with = treats Nothing like an empty
    ''' string, but .Length or instance methods throw NullReferenceException.
    ''' </summary>
    Public Darlehensart, Tilgungsintervall, Laufzeitintervall, Kreditgebühr_Auswahl, Restschuldvers_Auswahl, Restschuldvers_Auswahl_alt As String
    ''' <summary>
    ''' Both default to DateTime.MinValue, so a date difference taken before assignment yields a
    ''' very large span.
    ''' </summary>
    Public Datum_Vollauszahlung, Tilgungsbeginn As DateTime
    ''' <summary>
    ''' Decimal, default 0, like the amounts above.
    ''' </summary>
    Public Laufzeit_bis_Tilgung, Restdarlehen As Decimal
    ''' <summary>
    ''' UInteger cannot go below 0. With integer overflow checks on, which is the Visual Basic
    ''' default, subtracting 1 from 0 throws OverflowException. Assigning a negative Integer also
    ''' throws.
    ''' </summary>
    Public Bausteinanzahl As UInteger
    Public Tilgung_Rückzahlung As Decimal
    Public TilgungVerrechnungSofort As Boolean
    ''' <summary>
    ''' Same UInteger limits as Bausteinanzahl: no negative values, and decrementing from 0
    ''' overflows.
    ''' </summary>
    Public Auszahlungen_Anzahl As UInteger
    Public BRSTZins, BRSZins_Betrag As Decimal
    ''' <summary>
    ''' Date is the Visual Basic name for DateTime, so this also starts at DateTime.MinValue and
    ''' cannot go straight into a DateTimePicker.
    ''' </summary>
    Public BRSTZins_Datum As Date
    Public BRSTZins_Zahlung, ZinsenbisTilgung_Zahlung, Erste_Rate_Zahlung As String
    Public TilgungsplanOffset As Integer
    ''' <summary>
    ''' Both start at 0 and stay Decimal, so adding them to the amounts above keeps base-10
    ''' precision.
    ''' </summary>
    Public Zins_Zuzuschlagen, BRSZ_Zuzuschlagen As Decimal

    Public BRSZ_verzinsen As Boolean
    Public Zinseszins_berechnen As Boolean
    Public Darlehen_BackUp As Darlehen_Datas

    'neue_Auszahlung-Variablen:
    Public nA_Datum As Date
    ''' <summary>
    ''' Nothing until assigned, same as the other String fields.
    ''' </summary>
    Public nA_Text As String
    ''' <summary>
    ''' Starts at 0 like the other Decimal amounts.
    ''' </summary>
    Public nA_Betrag As Decimal


End Class
