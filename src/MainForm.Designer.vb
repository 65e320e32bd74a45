Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim AgiobetragLabel As System.Windows.Forms.Label
        Dim DisagiobetragLabel As System.Windows.Forms.Label
        Dim Disagio_in__Label As System.Windows.Forms.Label
        Dim Agio_in__Label As System.Windows.Forms.Label
        Dim KreditgebührLabel As System.Windows.Forms.Label
        Dim KreditgebührverrechnungLabel As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim RestschuldversicherungLabel As System.Windows.Forms.Label
        Dim RestschuldversicherungsverrechnungLabel As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend7 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim StripLine4 As System.Windows.Forms.DataVisualization.Charting.StripLine = New System.Windows.Forms.DataVisualization.Charting.StripLine()
        Dim Legend8 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SchnelinfoToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.RateUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.LaufzeitRestdarlehenLabel20 = New System.Windows.Forms.Label()
        Me.LaufzeitTrackBar1 = New System.Windows.Forms.TrackBar()
        Me.LaufzeitRateNummerNumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.AuszahlungDateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.TilgungsbeginnDateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.RestdarlehenNumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.LaufzeitintervallComboBox = New System.Windows.Forms.ComboBox()
        Me.TilgungsIntervallComboBox1 = New System.Windows.Forms.ComboBox()
        Me.LaufzeitUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.TilgungUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.ZinsUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.KapitalUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.TilgungsübernahmeButton1 = New System.Windows.Forms.Button()
        Me.InfoTextBox1 = New System.Windows.Forms.TextBox()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DGV0_lfdNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV0_Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV0_DarlStand = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV0_Zinsen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV0_Tilgung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV0_RestDarl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV0_GesamtZins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV0_Gesamttilgung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV0_InfoText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Agio_in__NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.AgiobetragNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.DisagiobetragNumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Darlehen_um_Disagio_erhöhenCheckBox = New System.Windows.Forms.CheckBox()
        Me.Disagio_in__NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Restschuldvers_in_Prozent_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.RestschuldversicherungNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.RestschuldversicherungsverrechnungComboBox = New System.Windows.Forms.ComboBox()
        Me.Kreditgebühr_Prozent_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.KreditgebührNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.KreditgebührverrechnungComboBox = New System.Windows.Forms.ComboBox()
        Me.GesamtPlanDataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DGV4_lfdDatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV4_Auszahlungsbetrag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV4_Netto_Auszahlung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV4_Zahlunggesamt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV4_Zinszahlungen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV4_Tilgung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV4_Restdarlehen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV4_GesamtZinsenGebühren = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV4_Tilgunginsgesamt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV4_InfoText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FinanzierungsplanChart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Darlehensart_ComboBox = New System.Windows.Forms.ComboBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.FinanzplanDrucken = New System.Windows.Forms.Button()
        Me.Darlehen_übernehmen_Button = New System.Windows.Forms.Button()
        Me.BRST_ZinsUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.BRSTZinsDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.BRST_Zins_Verrechnung_ComboBox = New System.Windows.Forms.ComboBox()
        Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox = New System.Windows.Forms.ComboBox()
        Me.Tilgung_sofort_CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Erste_Rate_ComboBox = New System.Windows.Forms.ComboBox()
        Me.FBaustein_bearbeiten = New System.Windows.Forms.Button()
        Me.Auszahlung_löschen_Button3 = New System.Windows.Forms.Button()
        Me.Ändern_Auszahlung_Button2 = New System.Windows.Forms.Button()
        Me.Neue_Auszahlung_Button1 = New System.Windows.Forms.Button()
        Me.Finanzierungsbausteine_DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DGV2_Nummer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Kontobezeichnung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Darlehensart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Darlehenshöhe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Zinssatz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Tilgung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_TilgungSofort = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV2_Tilgungsintervall = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Auszahlungstag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Tilgungsbeginn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Laufzeit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Laufzeitintervall = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Restdarlehen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Disagio_Proz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_DisagioFinanziert = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV2_Disagiobetrag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_AgioProz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Agiobetrag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_KreditgebührProz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Kreditgebührbetrag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_KreditgebVerrechnung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_RestschuldversProz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_RestschuldversicherungBetrag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Restschuldversicherungsverrechnung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Auszahlungsanzahl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_BRST_Zinssatz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_BRSTZInsen_Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_BRSTZins_Verrechnung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Höhe_erste_Rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_Zinsen_bis_Tilgung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV2_BRSTZ_verzinsen = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV2_Zinseszins_berechnen = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoÜberKreditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfedateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Zinseszins_CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BRSTZ_Zinseszins_CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.GebührenGroupBox = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.AuszahlungenDataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DGV1_Auszahlungstag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV1_Auszahlungstext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV1_Auszahlungsbetrag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV1_NettoAuszahlung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV1_Auszahlung_in_Prozent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV1_Auszahlung_gesamt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV1_Number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.FinPlanAuszahlungenDataGridView = New System.Windows.Forms.DataGridView()
        Me.DGV3_DarlNummer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV3_Ausz_Kontobezeichnung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV3_Auszahlungstag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV3_Auszahlugstext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV3_Auszahlungsbeträge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV3_Netto_Auszahlung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV3_AuszahlugeninProznt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV3_Auszahlungen_insgesamt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV3_AusNummer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPlan_Laden_Button = New System.Windows.Forms.Button()
        Me.FPlan_speichern_Button = New System.Windows.Forms.Button()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DruckenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BeendenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandartDarlehenÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandartdarlehenFestlegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoÜberKreditorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NachUpdateSuchenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        AgiobetragLabel = New System.Windows.Forms.Label()
        DisagiobetragLabel = New System.Windows.Forms.Label()
        Disagio_in__Label = New System.Windows.Forms.Label()
        Agio_in__Label = New System.Windows.Forms.Label()
        KreditgebührLabel = New System.Windows.Forms.Label()
        KreditgebührverrechnungLabel = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label10 = New System.Windows.Forms.Label()
        RestschuldversicherungLabel = New System.Windows.Forms.Label()
        RestschuldversicherungsverrechnungLabel = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label14 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        Label15 = New System.Windows.Forms.Label()
        CType(Me.RateUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaufzeitTrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaufzeitRateNummerNumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RestdarlehenNumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaufzeitUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TilgungUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZinsUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KapitalUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Agio_in__NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AgiobetragNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisagiobetragNumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Disagio_in__NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Restschuldvers_in_Prozent_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RestschuldversicherungNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kreditgebühr_Prozent_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditgebührNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GesamtPlanDataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinanzierungsplanChart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BRST_ZinsUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Finanzierungsbausteine_DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GebührenGroupBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.AuszahlungenDataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.FinPlanAuszahlungenDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AgiobetragLabel
        '
        AgiobetragLabel.AutoSize = True
        AgiobetragLabel.Location = New System.Drawing.Point(6, 133)
        AgiobetragLabel.Name = "AgiobetragLabel"
        AgiobetragLabel.Size = New System.Drawing.Size(61, 13)
        AgiobetragLabel.TabIndex = 7
        AgiobetragLabel.Text = "Agiobetrag:"
        '
        'DisagiobetragLabel
        '
        DisagiobetragLabel.AutoSize = True
        DisagiobetragLabel.Location = New System.Drawing.Point(6, 51)
        DisagiobetragLabel.Name = "DisagiobetragLabel"
        DisagiobetragLabel.Size = New System.Drawing.Size(75, 13)
        DisagiobetragLabel.TabIndex = 2
        DisagiobetragLabel.Text = "Disagiobetrag:"
        '
        'Disagio_in__Label
        '
        Disagio_in__Label.AutoSize = True
        Disagio_in__Label.Location = New System.Drawing.Point(6, 25)
        Disagio_in__Label.Name = "Disagio_in__Label"
        Disagio_in__Label.Size = New System.Drawing.Size(67, 13)
        Disagio_in__Label.TabIndex = 0
        Disagio_in__Label.Text = "Disagio in %:"
        '
        'Agio_in__Label
        '
        Agio_in__Label.AutoSize = True
        Agio_in__Label.Location = New System.Drawing.Point(6, 107)
        Agio_in__Label.Name = "Agio_in__Label"
        Agio_in__Label.Size = New System.Drawing.Size(53, 13)
        Agio_in__Label.TabIndex = 5
        Agio_in__Label.Text = "Agio in %:"
        '
        'KreditgebührLabel
        '
        KreditgebührLabel.AutoSize = True
        KreditgebührLabel.Location = New System.Drawing.Point(6, 133)
        KreditgebührLabel.Name = "KreditgebührLabel"
        KreditgebührLabel.Size = New System.Drawing.Size(112, 13)
        KreditgebührLabel.TabIndex = 8
        KreditgebührLabel.Text = "Kreditgebührenbetrag:"
        '
        'KreditgebührverrechnungLabel
        '
        KreditgebührverrechnungLabel.AutoSize = True
        KreditgebührverrechnungLabel.Location = New System.Drawing.Point(6, 159)
        KreditgebührverrechnungLabel.Name = "KreditgebührverrechnungLabel"
        KreditgebührverrechnungLabel.Size = New System.Drawing.Size(71, 13)
        KreditgebührverrechnungLabel.TabIndex = 10
        KreditgebührverrechnungLabel.Text = "Verrechnung:"
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(6, 108)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(104, 13)
        Label9.TabIndex = 6
        Label9.Text = "Kreditgebühren in %:"
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(6, 26)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(146, 13)
        Label10.TabIndex = 0
        Label10.Text = "Restschuldversicherung in %:"
        '
        'RestschuldversicherungLabel
        '
        RestschuldversicherungLabel.AutoSize = True
        RestschuldversicherungLabel.Location = New System.Drawing.Point(6, 48)
        RestschuldversicherungLabel.Name = "RestschuldversicherungLabel"
        RestschuldversicherungLabel.Size = New System.Drawing.Size(159, 13)
        RestschuldversicherungLabel.TabIndex = 2
        RestschuldversicherungLabel.Text = "Restschuldversicherungsbetrag:"
        '
        'RestschuldversicherungsverrechnungLabel
        '
        RestschuldversicherungsverrechnungLabel.AutoSize = True
        RestschuldversicherungsverrechnungLabel.Location = New System.Drawing.Point(6, 77)
        RestschuldversicherungsverrechnungLabel.Name = "RestschuldversicherungsverrechnungLabel"
        RestschuldversicherungsverrechnungLabel.Size = New System.Drawing.Size(71, 13)
        RestschuldversicherungsverrechnungLabel.TabIndex = 4
        RestschuldversicherungsverrechnungLabel.Text = "Verrechnung:"
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(8, 24)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(151, 13)
        Label13.TabIndex = 0
        Label13.Text = "Bereitstellungszinsen p.a. in %:"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(8, 53)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(120, 13)
        Label14.TabIndex = 2
        Label14.Text = "Bereitstellungszinsen ab"
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(8, 82)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(68, 13)
        Label12.TabIndex = 5
        Label12.Text = "Verrechnung"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Location = New System.Drawing.Point(6, 19)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(130, 13)
        Label11.TabIndex = 10
        Label11.Text = "Zinsen bis Tilgungsbeginn"
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(6, 82)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(89, 13)
        Label15.TabIndex = 10
        Label15.Text = "Höhe der 1. Rate"
        Label15.UseWaitCursor = True
        '
        'SchnelinfoToolTip1
        '
        Me.SchnelinfoToolTip1.Tag = ""
        Me.SchnelinfoToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.SchnelinfoToolTip1.ToolTipTitle = "Quickinfo"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(203, 95)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(97, 17)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.Text = "Tilgung ändern"
        Me.SchnelinfoToolTip1.SetToolTip(Me.CheckBox1, "Bitte auswählen, wenn bei Eingabe der " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Leistungsrate statt der Dar" &
        "lehenshöhe die jährliche" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tilgung in %  vom Programm geänd" &
        "ert werden soll.")
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'RateUpDown1
        '
        Me.RateUpDown1.DecimalPlaces = 2
        Me.RateUpDown1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RateUpDown1.Location = New System.Drawing.Point(93, 94)
        Me.RateUpDown1.Maximum = New Decimal(New Integer() {-1375090688, 302, 0, 131072})
        Me.RateUpDown1.Name = "RateUpDown1"
        Me.RateUpDown1.Size = New System.Drawing.Size(104, 20)
        Me.RateUpDown1.TabIndex = 10
        Me.RateUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RateUpDown1.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.RateUpDown1, "Hier wird die Leistungsrate ""Annuität"" vom Programm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ermittelt. We" &
        "nn Sie den Betrag hier ändern, wird die Darlehenshöhe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "neu er" &
        "mittelt, wenn Zins und Tilgung vorgegeben sind.")
        '
        'LaufzeitRestdarlehenLabel20
        '
        Me.LaufzeitRestdarlehenLabel20.AutoSize = True
        Me.LaufzeitRestdarlehenLabel20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LaufzeitRestdarlehenLabel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LaufzeitRestdarlehenLabel20.ForeColor = System.Drawing.Color.Red
        Me.LaufzeitRestdarlehenLabel20.Location = New System.Drawing.Point(100, 65)
        Me.LaufzeitRestdarlehenLabel20.Name = "LaufzeitRestdarlehenLabel20"
        Me.LaufzeitRestdarlehenLabel20.Size = New System.Drawing.Size(151, 18)
        Me.LaufzeitRestdarlehenLabel20.TabIndex = 0
        Me.LaufzeitRestdarlehenLabel20.Text = "Darlehensrestbetrag" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LaufzeitRestdarlehenLabel20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SchnelinfoToolTip1.SetToolTip(Me.LaufzeitRestdarlehenLabel20, "Hier wir dasRestdarlehen nach einer Anzahl von" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tilgungen ausgegeben." &
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ACHTUNG!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De" &
        "r Betrag wird durch eine Formel ermittelt und kann " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "daher v" &
        "om Tilgungsplan geringfügig abweichen!")
        '
        'LaufzeitTrackBar1
        '
        Me.LaufzeitTrackBar1.LargeChange = 1
        Me.LaufzeitTrackBar1.Location = New System.Drawing.Point(7, 14)
        Me.LaufzeitTrackBar1.Maximum = 1200
        Me.LaufzeitTrackBar1.Name = "LaufzeitTrackBar1"
        Me.LaufzeitTrackBar1.Size = New System.Drawing.Size(1075, 45)
        Me.LaufzeitTrackBar1.TabIndex = 1
        Me.SchnelinfoToolTip1.SetToolTip(Me.LaufzeitTrackBar1, "Bitte bewegen Sie den Schiebeschalter um den " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Darlehensstan" &
        "d zu einer bestimmten Laufzeit zu " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ermitteln." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'LaufzeitRateNummerNumericUpDown1
        '
        Me.LaufzeitRateNummerNumericUpDown1.Location = New System.Drawing.Point(9, 63)
        Me.LaufzeitRateNummerNumericUpDown1.Maximum = New Decimal(New Integer() {1201, 0, 0, 0})
        Me.LaufzeitRateNummerNumericUpDown1.Minimum = New Decimal(New Integer() {9999999, 0, 0, -2147483648})
        Me.LaufzeitRateNummerNumericUpDown1.Name = "LaufzeitRateNummerNumericUpDown1"
        Me.LaufzeitRateNummerNumericUpDown1.Size = New System.Drawing.Size(85, 20)
        Me.LaufzeitRateNummerNumericUpDown1.TabIndex = 2
        Me.LaufzeitRateNummerNumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.LaufzeitRateNummerNumericUpDown1.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.LaufzeitRateNummerNumericUpDown1, "Hier können Sie auch direkt eingeben nach " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "wievel Rat" &
        "en das Restdarlehen ermittelt werden soll." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'AuszahlungDateTimePicker1
        '
        Me.AuszahlungDateTimePicker1.Location = New System.Drawing.Point(326, 19)
        Me.AuszahlungDateTimePicker1.Name = "AuszahlungDateTimePicker1"
        Me.AuszahlungDateTimePicker1.Size = New System.Drawing.Size(235, 20)
        Me.AuszahlungDateTimePicker1.TabIndex = 12
        Me.SchnelinfoToolTip1.SetToolTip(Me.AuszahlungDateTimePicker1, "Bitte geben Sie hier das Datum der Vollauszahlung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ein.")
        '
        'TilgungsbeginnDateTimePicker1
        '
        Me.TilgungsbeginnDateTimePicker1.CustomFormat = ""
        Me.TilgungsbeginnDateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.TilgungsbeginnDateTimePicker1.Location = New System.Drawing.Point(455, 47)
        Me.TilgungsbeginnDateTimePicker1.Name = "TilgungsbeginnDateTimePicker1"
        Me.TilgungsbeginnDateTimePicker1.Size = New System.Drawing.Size(106, 20)
        Me.TilgungsbeginnDateTimePicker1.TabIndex = 14
        Me.SchnelinfoToolTip1.SetToolTip(Me.TilgungsbeginnDateTimePicker1, resources.GetString("TilgungsbeginnDateTimePicker1.ToolTip"))
        Me.TilgungsbeginnDateTimePicker1.Value = New Date(2024, 3, 1, 12, 19, 35, 0)
        '
        'RestdarlehenNumericUpDown1
        '
        Me.RestdarlehenNumericUpDown1.DecimalPlaces = 2
        Me.RestdarlehenNumericUpDown1.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RestdarlehenNumericUpDown1.Location = New System.Drawing.Point(455, 95)
        Me.RestdarlehenNumericUpDown1.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.RestdarlehenNumericUpDown1.Name = "RestdarlehenNumericUpDown1"
        Me.RestdarlehenNumericUpDown1.Size = New System.Drawing.Size(104, 20)
        Me.RestdarlehenNumericUpDown1.TabIndex = 18
        Me.RestdarlehenNumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RestdarlehenNumericUpDown1.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.RestdarlehenNumericUpDown1, "Hier können Sie das Restdarlehen angeben," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dass zum Ende der Laufzeit erreic" &
        "ht werden soll.")
        '
        'LaufzeitintervallComboBox
        '
        Me.LaufzeitintervallComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.LaufzeitintervallComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.LaufzeitintervallComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LaufzeitintervallComboBox.FormattingEnabled = True
        Me.LaufzeitintervallComboBox.Items.AddRange(New Object() {"Jahre", "Monate", "Tage"})
        Me.LaufzeitintervallComboBox.Location = New System.Drawing.Point(326, 71)
        Me.LaufzeitintervallComboBox.Name = "LaufzeitintervallComboBox"
        Me.LaufzeitintervallComboBox.Size = New System.Drawing.Size(121, 21)
        Me.LaufzeitintervallComboBox.TabIndex = 15
        Me.SchnelinfoToolTip1.SetToolTip(Me.LaufzeitintervallComboBox, "Angabe der Laufzeit in Tagen, Monaten oder Jahren.")
        '
        'TilgungsIntervallComboBox1
        '
        Me.TilgungsIntervallComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TilgungsIntervallComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TilgungsIntervallComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TilgungsIntervallComboBox1.FormattingEnabled = True
        Me.TilgungsIntervallComboBox1.Items.AddRange(New Object() {"monatlich", "zweimonatlich", "vierteljährlich", "halbjährlich", "jährlich"})
        Me.TilgungsIntervallComboBox1.Location = New System.Drawing.Point(326, 47)
        Me.TilgungsIntervallComboBox1.Name = "TilgungsIntervallComboBox1"
        Me.TilgungsIntervallComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.TilgungsIntervallComboBox1.TabIndex = 13
        Me.SchnelinfoToolTip1.SetToolTip(Me.TilgungsIntervallComboBox1, "Wählen Sie hier, wie oft die Tilgung des Darlehens" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "im Jahr erfolgt.")
        '
        'LaufzeitUpDown1
        '
        Me.LaufzeitUpDown1.DecimalPlaces = 4
        Me.LaufzeitUpDown1.Location = New System.Drawing.Point(455, 71)
        Me.LaufzeitUpDown1.Maximum = New Decimal(New Integer() {36000, 0, 0, 0})
        Me.LaufzeitUpDown1.Name = "LaufzeitUpDown1"
        Me.LaufzeitUpDown1.Size = New System.Drawing.Size(104, 20)
        Me.LaufzeitUpDown1.TabIndex = 16
        Me.LaufzeitUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LaufzeitUpDown1.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.LaufzeitUpDown1, "Hier erfassen Sie die Laufzeit angeben, die für die Berechnungen " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "der Tilgun" &
        "gs-/ Darlehenshöhe verwendet werden soll. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dies ist also" &
        " nicht unbedingt die Zinsfestschreibung!")
        Me.LaufzeitUpDown1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'TilgungUpDown2
        '
        Me.TilgungUpDown2.DecimalPlaces = 10
        Me.TilgungUpDown2.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.TilgungUpDown2.Location = New System.Drawing.Point(93, 69)
        Me.TilgungUpDown2.Maximum = New Decimal(New Integer() {1200, 0, 0, 0})
        Me.TilgungUpDown2.Name = "TilgungUpDown2"
        Me.TilgungUpDown2.Size = New System.Drawing.Size(104, 20)
        Me.TilgungUpDown2.TabIndex = 7
        Me.TilgungUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TilgungUpDown2.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.TilgungUpDown2, "Bitte geben Sie hier den jährlichen Tilgungssatz " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in Prozent vom Darlehen" &
        "skapital vor.")
        Me.TilgungUpDown2.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'ZinsUpDown1
        '
        Me.ZinsUpDown1.DecimalPlaces = 4
        Me.ZinsUpDown1.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.ZinsUpDown1.Location = New System.Drawing.Point(92, 43)
        Me.ZinsUpDown1.Name = "ZinsUpDown1"
        Me.ZinsUpDown1.Size = New System.Drawing.Size(104, 20)
        Me.ZinsUpDown1.TabIndex = 5
        Me.ZinsUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ZinsUpDown1.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.ZinsUpDown1, "Bitte geben Sie hier den jährlichen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zinssatz für das Darlehen ein.")
        Me.ZinsUpDown1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'KapitalUpDown1
        '
        Me.KapitalUpDown1.DecimalPlaces = 2
        Me.KapitalUpDown1.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.KapitalUpDown1.Location = New System.Drawing.Point(92, 19)
        Me.KapitalUpDown1.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.KapitalUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.KapitalUpDown1.Name = "KapitalUpDown1"
        Me.KapitalUpDown1.Size = New System.Drawing.Size(104, 20)
        Me.KapitalUpDown1.TabIndex = 2
        Me.KapitalUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.KapitalUpDown1.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.KapitalUpDown1, "Bitte geben Sie hier die Darlehenshöhe ein.")
        Me.KapitalUpDown1.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'TilgungsübernahmeButton1
        '
        Me.TilgungsübernahmeButton1.Location = New System.Drawing.Point(6, 94)
        Me.TilgungsübernahmeButton1.Name = "TilgungsübernahmeButton1"
        Me.TilgungsübernahmeButton1.Size = New System.Drawing.Size(155, 23)
        Me.TilgungsübernahmeButton1.TabIndex = 0
        Me.TilgungsübernahmeButton1.Text = "Tilgung anpassen"
        Me.SchnelinfoToolTip1.SetToolTip(Me.TilgungsübernahmeButton1, "Hiemír übernehmen Sie die errechnete Tilgung.")
        Me.TilgungsübernahmeButton1.UseVisualStyleBackColor = True
        '
        'InfoTextBox1
        '
        Me.InfoTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InfoTextBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoTextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InfoTextBox1.Location = New System.Drawing.Point(6, 16)
        Me.InfoTextBox1.Multiline = True
        Me.InfoTextBox1.Name = "InfoTextBox1"
        Me.InfoTextBox1.ReadOnly = True
        Me.InfoTextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.InfoTextBox1.Size = New System.Drawing.Size(384, 73)
        Me.InfoTextBox1.TabIndex = 0
        Me.InfoTextBox1.TabStop = False
        Me.SchnelinfoToolTip1.SetToolTip(Me.InfoTextBox1, "Hier erhalten Sie mögliche Informationen/Hinweise für das Darlehen.")
        '
        'Chart2
        '
        Me.Chart2.BackColor = System.Drawing.SystemColors.Control
        Me.Chart2.BackImageTransparentColor = System.Drawing.SystemColors.Control
        Me.Chart2.BackSecondaryColor = System.Drawing.SystemColors.Control
        Me.Chart2.BorderlineColor = System.Drawing.SystemColors.ControlDark
        Me.Chart2.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.Chart2.BorderSkin.BackColor = System.Drawing.Color.White
        Me.Chart2.BorderSkin.BackImageAlignment = System.Windows.Forms.DataVisualization.Charting.ChartImageAlignmentStyle.Bottom
        Me.Chart2.BorderSkin.PageColor = System.Drawing.SystemColors.Control
        Me.Chart2.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Sunken
        ChartArea7.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea7)
        Legend7.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend7.IsTextAutoFit = False
        Legend7.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend7)
        Me.Chart2.Location = New System.Drawing.Point(893, 229)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Fire
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series7.IsValueShownAsLabel = True
        Series7.Legend = "Legend1"
        Series7.Name = "Zins und Tilgung"
        Series7.Points.Add(DataPoint1)
        Series7.Points.Add(DataPoint2)
        Me.Chart2.Series.Add(Series7)
        Me.Chart2.Size = New System.Drawing.Size(195, 195)
        Me.Chart2.TabIndex = 4
        Me.Chart2.Text = "Chart2"
        Me.Chart2.TextAntiAliasingQuality = System.Windows.Forms.DataVisualization.Charting.TextAntiAliasingQuality.SystemDefault
        Title1.Alignment = System.Drawing.ContentAlignment.TopCenter
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Title1.Text = "Zins/Tilgung in %"
        Me.Chart2.Titles.Add(Title1)
        Me.SchnelinfoToolTip1.SetToolTip(Me.Chart2, "Sie erhalten hier die Aufteilung des prozentualen Zins-/Tilgungsanteil" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "der link" &
        "s ausgewählten Spalte.")
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV0_lfdNr, Me.DGV0_Datum, Me.DGV0_DarlStand, Me.DGV0_Zinsen, Me.DGV0_Tilgung, Me.DGV0_RestDarl, Me.DGV0_GesamtZins, Me.DGV0_Gesamttilgung, Me.DGV0_InfoText})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(3, 229)
        Me.DataGridView1.MinimumSize = New System.Drawing.Size(0, 153)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(884, 195)
        Me.DataGridView1.TabIndex = 4
        Me.SchnelinfoToolTip1.SetToolTip(Me.DataGridView1, "Hier wird der Tilgungsplan erstellt. Wählen Sie eine Spalte aus, um auf der " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "rechten S" &
        "eite Angaben über den prozentualen Tilgungs-/Zinsanteil zu erhalten")
        '
        'DGV0_lfdNr
        '
        Me.DGV0_lfdNr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DGV0_lfdNr.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGV0_lfdNr.HeaderText = "lfd. Nr"
        Me.DGV0_lfdNr.MaxInputLength = 10
        Me.DGV0_lfdNr.Name = "DGV0_lfdNr"
        Me.DGV0_lfdNr.ReadOnly = True
        Me.DGV0_lfdNr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV0_lfdNr.Width = 45
        '
        'DGV0_Datum
        '
        Me.DGV0_Datum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.DGV0_Datum.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV0_Datum.HeaderText = "Datum"
        Me.DGV0_Datum.MaxInputLength = 100
        Me.DGV0_Datum.Name = "DGV0_Datum"
        Me.DGV0_Datum.ReadOnly = True
        Me.DGV0_Datum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV0_Datum.Width = 80
        '
        'DGV0_DarlStand
        '
        Me.DGV0_DarlStand.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "C2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DGV0_DarlStand.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV0_DarlStand.HeaderText = "Darlehensstand"
        Me.DGV0_DarlStand.MaxInputLength = 100
        Me.DGV0_DarlStand.Name = "DGV0_DarlStand"
        Me.DGV0_DarlStand.ReadOnly = True
        Me.DGV0_DarlStand.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV0_DarlStand.Width = 105
        '
        'DGV0_Zinsen
        '
        Me.DGV0_Zinsen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "C2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.DGV0_Zinsen.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV0_Zinsen.HeaderText = "Zinsen"
        Me.DGV0_Zinsen.MaxInputLength = 100
        Me.DGV0_Zinsen.Name = "DGV0_Zinsen"
        Me.DGV0_Zinsen.ReadOnly = True
        Me.DGV0_Zinsen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV0_Zinsen.Width = 105
        '
        'DGV0_Tilgung
        '
        Me.DGV0_Tilgung.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "C2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.DGV0_Tilgung.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGV0_Tilgung.HeaderText = "Tilgung"
        Me.DGV0_Tilgung.MaxInputLength = 100
        Me.DGV0_Tilgung.Name = "DGV0_Tilgung"
        Me.DGV0_Tilgung.ReadOnly = True
        Me.DGV0_Tilgung.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV0_Tilgung.Width = 105
        '
        'DGV0_RestDarl
        '
        Me.DGV0_RestDarl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "C2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.DGV0_RestDarl.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGV0_RestDarl.HeaderText = "Restdarlehen"
        Me.DGV0_RestDarl.MaxInputLength = 100
        Me.DGV0_RestDarl.Name = "DGV0_RestDarl"
        Me.DGV0_RestDarl.ReadOnly = True
        Me.DGV0_RestDarl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV0_RestDarl.Width = 105
        '
        'DGV0_GesamtZins
        '
        Me.DGV0_GesamtZins.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle10.Format = "C2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.DGV0_GesamtZins.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGV0_GesamtZins.HeaderText = "Gesamtzinsen/Gebühren"
        Me.DGV0_GesamtZins.MaxInputLength = 100
        Me.DGV0_GesamtZins.Name = "DGV0_GesamtZins"
        Me.DGV0_GesamtZins.ReadOnly = True
        Me.DGV0_GesamtZins.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV0_GesamtZins.Width = 125
        '
        'DGV0_Gesamttilgung
        '
        Me.DGV0_Gesamttilgung.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle11.Format = "C2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.DGV0_Gesamttilgung.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGV0_Gesamttilgung.HeaderText = "Gesamttilgung"
        Me.DGV0_Gesamttilgung.MaxInputLength = 100
        Me.DGV0_Gesamttilgung.Name = "DGV0_Gesamttilgung"
        Me.DGV0_Gesamttilgung.ReadOnly = True
        Me.DGV0_Gesamttilgung.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV0_Gesamttilgung.Width = 105
        '
        'DGV0_InfoText
        '
        Me.DGV0_InfoText.HeaderText = "Informationstext"
        Me.DGV0_InfoText.Name = "DGV0_InfoText"
        Me.DGV0_InfoText.ReadOnly = True
        Me.DGV0_InfoText.Width = 1000
        '
        'Agio_in__NumericUpDown
        '
        Me.Agio_in__NumericUpDown.DecimalPlaces = 10
        Me.Agio_in__NumericUpDown.Location = New System.Drawing.Point(203, 106)
        Me.Agio_in__NumericUpDown.Name = "Agio_in__NumericUpDown"
        Me.Agio_in__NumericUpDown.Size = New System.Drawing.Size(200, 20)
        Me.Agio_in__NumericUpDown.TabIndex = 6
        Me.Agio_in__NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SchnelinfoToolTip1.SetToolTip(Me.Agio_in__NumericUpDown, "Hier können Sie dass Agio (Aufgeld) in Prozent erfassen.")
        '
        'AgiobetragNumericUpDown
        '
        Me.AgiobetragNumericUpDown.DecimalPlaces = 2
        Me.AgiobetragNumericUpDown.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.AgiobetragNumericUpDown.Location = New System.Drawing.Point(203, 132)
        Me.AgiobetragNumericUpDown.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.AgiobetragNumericUpDown.Name = "AgiobetragNumericUpDown"
        Me.AgiobetragNumericUpDown.Size = New System.Drawing.Size(200, 20)
        Me.AgiobetragNumericUpDown.TabIndex = 8
        Me.AgiobetragNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SchnelinfoToolTip1.SetToolTip(Me.AgiobetragNumericUpDown, "Hier können Sie den Agiobetrag angeben." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "er Prozentsatz wird vom Programm er" &
        "mittelt.")
        '
        'DisagiobetragNumericUpDown1
        '
        Me.DisagiobetragNumericUpDown1.DecimalPlaces = 2
        Me.DisagiobetragNumericUpDown1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.DisagiobetragNumericUpDown1.Location = New System.Drawing.Point(203, 48)
        Me.DisagiobetragNumericUpDown1.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.DisagiobetragNumericUpDown1.Name = "DisagiobetragNumericUpDown1"
        Me.DisagiobetragNumericUpDown1.Size = New System.Drawing.Size(200, 20)
        Me.DisagiobetragNumericUpDown1.TabIndex = 3
        Me.DisagiobetragNumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DisagiobetragNumericUpDown1.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.DisagiobetragNumericUpDown1, "Hier können Sie den Disagiobetrag angeben." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Der Prozentanteil wird dann vo" &
        "m Programm ermittelt.")
        '
        'Darlehen_um_Disagio_erhöhenCheckBox
        '
        Me.Darlehen_um_Disagio_erhöhenCheckBox.Location = New System.Drawing.Point(203, 72)
        Me.Darlehen_um_Disagio_erhöhenCheckBox.Name = "Darlehen_um_Disagio_erhöhenCheckBox"
        Me.Darlehen_um_Disagio_erhöhenCheckBox.Size = New System.Drawing.Size(200, 24)
        Me.Darlehen_um_Disagio_erhöhenCheckBox.TabIndex = 4
        Me.Darlehen_um_Disagio_erhöhenCheckBox.Text = "Disagio mitfinanzieren"
        Me.SchnelinfoToolTip1.SetToolTip(Me.Darlehen_um_Disagio_erhöhenCheckBox, "Aktivieren Sie dieses Kontrollkästchen, wenn das Disagio mitfinanziert" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "werden" &
        " soll. Die Darlehenssumme erhöht sich dann entsprechend.")
        Me.Darlehen_um_Disagio_erhöhenCheckBox.UseVisualStyleBackColor = True
        '
        'Disagio_in__NumericUpDown
        '
        Me.Disagio_in__NumericUpDown.DecimalPlaces = 10
        Me.Disagio_in__NumericUpDown.Location = New System.Drawing.Point(203, 24)
        Me.Disagio_in__NumericUpDown.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.Disagio_in__NumericUpDown.Name = "Disagio_in__NumericUpDown"
        Me.Disagio_in__NumericUpDown.Size = New System.Drawing.Size(200, 20)
        Me.Disagio_in__NumericUpDown.TabIndex = 1
        Me.Disagio_in__NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SchnelinfoToolTip1.SetToolTip(Me.Disagio_in__NumericUpDown, "Hier können Sie dass Disagio (Abgeld) in Prozent erfassen.")
        '
        'Restschuldvers_in_Prozent_NumericUpDown
        '
        Me.Restschuldvers_in_Prozent_NumericUpDown.AccessibleDescription = "_"
        Me.Restschuldvers_in_Prozent_NumericUpDown.DecimalPlaces = 10
        Me.Restschuldvers_in_Prozent_NumericUpDown.Location = New System.Drawing.Point(201, 22)
        Me.Restschuldvers_in_Prozent_NumericUpDown.Name = "Restschuldvers_in_Prozent_NumericUpDown"
        Me.Restschuldvers_in_Prozent_NumericUpDown.Size = New System.Drawing.Size(200, 20)
        Me.Restschuldvers_in_Prozent_NumericUpDown.TabIndex = 1
        Me.Restschuldvers_in_Prozent_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Restschuldvers_in_Prozent_NumericUpDown.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.Restschuldvers_in_Prozent_NumericUpDown, "Hier erscheint der Prozentsatzt der Restschuldversicherung." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " In der Regel i" &
        "st jedoch ein altersabhängiger Betrag vereinbart.")
        '
        'RestschuldversicherungNumericUpDown
        '
        Me.RestschuldversicherungNumericUpDown.DecimalPlaces = 2
        Me.RestschuldversicherungNumericUpDown.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RestschuldversicherungNumericUpDown.Location = New System.Drawing.Point(201, 48)
        Me.RestschuldversicherungNumericUpDown.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.RestschuldversicherungNumericUpDown.Name = "RestschuldversicherungNumericUpDown"
        Me.RestschuldversicherungNumericUpDown.Size = New System.Drawing.Size(200, 20)
        Me.RestschuldversicherungNumericUpDown.TabIndex = 3
        Me.RestschuldversicherungNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RestschuldversicherungNumericUpDown.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.RestschuldversicherungNumericUpDown, "Der Betrag für die Restschuldversicherung kann" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hier erfasst werden.")
        '
        'RestschuldversicherungsverrechnungComboBox
        '
        Me.RestschuldversicherungsverrechnungComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.RestschuldversicherungsverrechnungComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.RestschuldversicherungsverrechnungComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RestschuldversicherungsverrechnungComboBox.FormattingEnabled = True
        Me.RestschuldversicherungsverrechnungComboBox.Items.AddRange(New Object() {"Auf Darlehen aufschlagen", "Von Auszahlung einbehalten", "Zusätzlich zahlen"})
        Me.RestschuldversicherungsverrechnungComboBox.Location = New System.Drawing.Point(201, 74)
        Me.RestschuldversicherungsverrechnungComboBox.Name = "RestschuldversicherungsverrechnungComboBox"
        Me.RestschuldversicherungsverrechnungComboBox.Size = New System.Drawing.Size(200, 21)
        Me.RestschuldversicherungsverrechnungComboBox.TabIndex = 5
        Me.SchnelinfoToolTip1.SetToolTip(Me.RestschuldversicherungsverrechnungComboBox, "Bitte wählen Sie hier wie die Restschuldversicherung bezahlt werden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "soll.")
        '
        'Kreditgebühr_Prozent_NumericUpDown
        '
        Me.Kreditgebühr_Prozent_NumericUpDown.DecimalPlaces = 10
        Me.Kreditgebühr_Prozent_NumericUpDown.Location = New System.Drawing.Point(201, 104)
        Me.Kreditgebühr_Prozent_NumericUpDown.Name = "Kreditgebühr_Prozent_NumericUpDown"
        Me.Kreditgebühr_Prozent_NumericUpDown.Size = New System.Drawing.Size(200, 20)
        Me.Kreditgebühr_Prozent_NumericUpDown.TabIndex = 7
        Me.Kreditgebühr_Prozent_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Kreditgebühr_Prozent_NumericUpDown.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.Kreditgebühr_Prozent_NumericUpDown, "Die Kreditgebühr in Prozent des Darlehens kann hier erfasst " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "werden.")
        '
        'KreditgebührNumericUpDown
        '
        Me.KreditgebührNumericUpDown.DecimalPlaces = 2
        Me.KreditgebührNumericUpDown.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.KreditgebührNumericUpDown.Location = New System.Drawing.Point(201, 131)
        Me.KreditgebührNumericUpDown.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.KreditgebührNumericUpDown.Name = "KreditgebührNumericUpDown"
        Me.KreditgebührNumericUpDown.Size = New System.Drawing.Size(200, 20)
        Me.KreditgebührNumericUpDown.TabIndex = 9
        Me.KreditgebührNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.KreditgebührNumericUpDown.ThousandsSeparator = True
        Me.SchnelinfoToolTip1.SetToolTip(Me.KreditgebührNumericUpDown, "Der Kreditgebührenbetrag kann hier eingegeben werden.")
        '
        'KreditgebührverrechnungComboBox
        '
        Me.KreditgebührverrechnungComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.KreditgebührverrechnungComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.KreditgebührverrechnungComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KreditgebührverrechnungComboBox.FormattingEnabled = True
        Me.KreditgebührverrechnungComboBox.Items.AddRange(New Object() {"Auf Darlehen aufschlagen", "Von Auszahlung einbehalten", "Zusätzlich zahlen"})
        Me.KreditgebührverrechnungComboBox.Location = New System.Drawing.Point(201, 156)
        Me.KreditgebührverrechnungComboBox.Name = "KreditgebührverrechnungComboBox"
        Me.KreditgebührverrechnungComboBox.Size = New System.Drawing.Size(200, 21)
        Me.KreditgebührverrechnungComboBox.TabIndex = 11
        Me.SchnelinfoToolTip1.SetToolTip(Me.KreditgebührverrechnungComboBox, "Hier geben Sie an, wie die Kreditgebühr verrechnet werden soll.")
        '
        'GesamtPlanDataGridView3
        '
        Me.GesamtPlanDataGridView3.AllowUserToAddRows = False
        Me.GesamtPlanDataGridView3.AllowUserToDeleteRows = False
        Me.GesamtPlanDataGridView3.AllowUserToResizeColumns = False
        Me.GesamtPlanDataGridView3.AllowUserToResizeRows = False
        Me.GesamtPlanDataGridView3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GesamtPlanDataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GesamtPlanDataGridView3.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GesamtPlanDataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.GesamtPlanDataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GesamtPlanDataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV4_lfdDatum, Me.DGV4_Auszahlungsbetrag, Me.DGV4_Netto_Auszahlung, Me.DGV4_Zahlunggesamt, Me.DGV4_Zinszahlungen, Me.DGV4_Tilgung, Me.DGV4_Restdarlehen, Me.DGV4_GesamtZinsenGebühren, Me.DGV4_Tilgunginsgesamt, Me.DGV4_InfoText})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GesamtPlanDataGridView3.DefaultCellStyle = DataGridViewCellStyle13
        Me.GesamtPlanDataGridView3.Location = New System.Drawing.Point(-3, 11)
        Me.GesamtPlanDataGridView3.MinimumSize = New System.Drawing.Size(0, 50)
        Me.GesamtPlanDataGridView3.MultiSelect = False
        Me.GesamtPlanDataGridView3.Name = "GesamtPlanDataGridView3"
        Me.GesamtPlanDataGridView3.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GesamtPlanDataGridView3.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.GesamtPlanDataGridView3.RowHeadersVisible = False
        Me.GesamtPlanDataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GesamtPlanDataGridView3.Size = New System.Drawing.Size(1103, 143)
        Me.GesamtPlanDataGridView3.TabIndex = 5
        Me.SchnelinfoToolTip1.SetToolTip(Me.GesamtPlanDataGridView3, "Hier wird der Tilgungsplan erstellt. Wählen Sie eine Spalte aus, um auf der " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "rechten S" &
        "eite Angaben über den prozentualen Tilgungs-/Zinsanteil zu erhalten")
        '
        'DGV4_lfdDatum
        '
        Me.DGV4_lfdDatum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "MM.yyyy"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.DGV4_lfdDatum.DefaultCellStyle = DataGridViewCellStyle15
        Me.DGV4_lfdDatum.FillWeight = 120.0!
        Me.DGV4_lfdDatum.HeaderText = "Datum"
        Me.DGV4_lfdDatum.MaxInputLength = 50
        Me.DGV4_lfdDatum.Name = "DGV4_lfdDatum"
        Me.DGV4_lfdDatum.ReadOnly = True
        Me.DGV4_lfdDatum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV4_lfdDatum.Width = 60
        '
        'DGV4_Auszahlungsbetrag
        '
        Me.DGV4_Auszahlungsbetrag.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "C2"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.DGV4_Auszahlungsbetrag.DefaultCellStyle = DataGridViewCellStyle16
        Me.DGV4_Auszahlungsbetrag.HeaderText = "Auszahlungsbetrag"
        Me.DGV4_Auszahlungsbetrag.MaxInputLength = 50
        Me.DGV4_Auszahlungsbetrag.Name = "DGV4_Auszahlungsbetrag"
        Me.DGV4_Auszahlungsbetrag.ReadOnly = True
        Me.DGV4_Auszahlungsbetrag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV4_Auszahlungsbetrag.Width = 120
        '
        'DGV4_Netto_Auszahlung
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "C2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.DGV4_Netto_Auszahlung.DefaultCellStyle = DataGridViewCellStyle17
        Me.DGV4_Netto_Auszahlung.HeaderText = "Netto-Auszahlung"
        Me.DGV4_Netto_Auszahlung.Name = "DGV4_Netto_Auszahlung"
        Me.DGV4_Netto_Auszahlung.ReadOnly = True
        Me.DGV4_Netto_Auszahlung.Width = 120
        '
        'DGV4_Zahlunggesamt
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "C2"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.DGV4_Zahlunggesamt.DefaultCellStyle = DataGridViewCellStyle18
        Me.DGV4_Zahlunggesamt.FillWeight = 150.0!
        Me.DGV4_Zahlunggesamt.HeaderText = "Zahlung gesamt"
        Me.DGV4_Zahlunggesamt.MaxInputLength = 50
        Me.DGV4_Zahlunggesamt.Name = "DGV4_Zahlunggesamt"
        Me.DGV4_Zahlunggesamt.ReadOnly = True
        Me.DGV4_Zahlunggesamt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DGV4_Zinszahlungen
        '
        Me.DGV4_Zinszahlungen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "C2"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.DGV4_Zinszahlungen.DefaultCellStyle = DataGridViewCellStyle19
        Me.DGV4_Zinszahlungen.HeaderText = "Zinsen"
        Me.DGV4_Zinszahlungen.MaxInputLength = 50
        Me.DGV4_Zinszahlungen.Name = "DGV4_Zinszahlungen"
        Me.DGV4_Zinszahlungen.ReadOnly = True
        Me.DGV4_Zinszahlungen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV4_Zinszahlungen.Width = 105
        '
        'DGV4_Tilgung
        '
        Me.DGV4_Tilgung.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "C2"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.DGV4_Tilgung.DefaultCellStyle = DataGridViewCellStyle20
        Me.DGV4_Tilgung.HeaderText = "Tilgung"
        Me.DGV4_Tilgung.MaxInputLength = 50
        Me.DGV4_Tilgung.Name = "DGV4_Tilgung"
        Me.DGV4_Tilgung.ReadOnly = True
        Me.DGV4_Tilgung.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV4_Tilgung.Width = 105
        '
        'DGV4_Restdarlehen
        '
        Me.DGV4_Restdarlehen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "C2"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.DGV4_Restdarlehen.DefaultCellStyle = DataGridViewCellStyle21
        Me.DGV4_Restdarlehen.HeaderText = "Restdarlehen"
        Me.DGV4_Restdarlehen.MaxInputLength = 50
        Me.DGV4_Restdarlehen.Name = "DGV4_Restdarlehen"
        Me.DGV4_Restdarlehen.ReadOnly = True
        Me.DGV4_Restdarlehen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV4_Restdarlehen.Width = 150
        '
        'DGV4_GesamtZinsenGebühren
        '
        Me.DGV4_GesamtZinsenGebühren.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle22.Format = "C2"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.DGV4_GesamtZinsenGebühren.DefaultCellStyle = DataGridViewCellStyle22
        Me.DGV4_GesamtZinsenGebühren.FillWeight = 125.0!
        Me.DGV4_GesamtZinsenGebühren.HeaderText = "Gesamtzinsen/Gebühren"
        Me.DGV4_GesamtZinsenGebühren.MaxInputLength = 50
        Me.DGV4_GesamtZinsenGebühren.Name = "DGV4_GesamtZinsenGebühren"
        Me.DGV4_GesamtZinsenGebühren.ReadOnly = True
        Me.DGV4_GesamtZinsenGebühren.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV4_GesamtZinsenGebühren.Width = 125
        '
        'DGV4_Tilgunginsgesamt
        '
        Me.DGV4_Tilgunginsgesamt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle23.Format = "C2"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.DGV4_Tilgunginsgesamt.DefaultCellStyle = DataGridViewCellStyle23
        Me.DGV4_Tilgunginsgesamt.HeaderText = "Gesamttilgung"
        Me.DGV4_Tilgunginsgesamt.MaxInputLength = 50
        Me.DGV4_Tilgunginsgesamt.Name = "DGV4_Tilgunginsgesamt"
        Me.DGV4_Tilgunginsgesamt.ReadOnly = True
        Me.DGV4_Tilgunginsgesamt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV4_Tilgunginsgesamt.Width = 150
        '
        'DGV4_InfoText
        '
        Me.DGV4_InfoText.HeaderText = "Informationstext"
        Me.DGV4_InfoText.Name = "DGV4_InfoText"
        Me.DGV4_InfoText.ReadOnly = True
        Me.DGV4_InfoText.Width = 1050
        '
        'FinanzierungsplanChart3
        '
        Me.FinanzierungsplanChart3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FinanzierungsplanChart3.BackColor = System.Drawing.SystemColors.Control
        Me.FinanzierungsplanChart3.BorderlineColor = System.Drawing.SystemColors.WindowFrame
        Me.FinanzierungsplanChart3.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.FinanzierungsplanChart3.BorderlineWidth = 2
        Me.FinanzierungsplanChart3.BorderSkin.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Me.FinanzierungsplanChart3.BorderSkin.PageColor = System.Drawing.SystemColors.Control
        ChartArea8.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea8.AxisX.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Years
        ChartArea8.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Years
        ChartArea8.AxisX.IsMarginVisible = False
        ChartArea8.AxisX.MajorGrid.Interval = 0R
        ChartArea8.AxisX.MajorGrid.IntervalOffset = 0R
        ChartArea8.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Years
        ChartArea8.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Years
        ChartArea8.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea8.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea8.AxisY.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea8.AxisY.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea8.AxisY.MajorGrid.Interval = 0R
        ChartArea8.AxisY.MajorGrid.IntervalOffset = 0R
        ChartArea8.AxisY.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea8.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea8.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea8.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea8.AxisY.StripLines.Add(StripLine4)
        ChartArea8.Name = "ChartArea1"
        Me.FinanzierungsplanChart3.ChartAreas.Add(ChartArea8)
        Legend8.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend8.ItemColumnSpacing = 10
        Legend8.Name = "Legend1"
        Me.FinanzierungsplanChart3.Legends.Add(Legend8)
        Me.FinanzierungsplanChart3.Location = New System.Drawing.Point(2, -2)
        Me.FinanzierungsplanChart3.Name = "FinanzierungsplanChart3"
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series8.Legend = "Legend1"
        Series8.Name = "Darlehenskapital"
        Series8.ToolTip = "#VALX  #VAL{C}"
        Series8.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Date]
        Series8.YValuesPerPoint = 2
        Series8.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series9.Legend = "Legend1"
        Series9.Name = "Zinsen/Gebühren insgesamt"
        Series9.ToolTip = "#VALX  #VAL{C}"
        Series9.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Date]
        Series9.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series10.Legend = "Legend1"
        Series10.Name = "Gesamtzahlung"
        Series10.ToolTip = "#VALX  #VAL{C}"
        Series10.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Date]
        Series10.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series11.Legend = "Legend1"
        Series11.Name = "Tilgung"
        Series11.ToolTip = "#VALX  #VAL{C}"
        Series11.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Date]
        Series11.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.FinanzierungsplanChart3.Series.Add(Series8)
        Me.FinanzierungsplanChart3.Series.Add(Series9)
        Me.FinanzierungsplanChart3.Series.Add(Series10)
        Me.FinanzierungsplanChart3.Series.Add(Series11)
        Me.HelpProvider1.SetShowHelp(Me.FinanzierungsplanChart3, True)
        Me.FinanzierungsplanChart3.Size = New System.Drawing.Size(1095, 187)
        Me.FinanzierungsplanChart3.TabIndex = 1
        Me.FinanzierungsplanChart3.Text = "Finanzierungsplan Chart"
        Me.FinanzierungsplanChart3.TextAntiAliasingQuality = System.Windows.Forms.DataVisualization.Charting.TextAntiAliasingQuality.SystemDefault
        Me.SchnelinfoToolTip1.SetToolTip(Me.FinanzierungsplanChart3, "Hier wird die Entwicklung des Darlehen und die Summe der" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zinsen als Char" &
        "t dargestellt.")
        '
        'Darlehensart_ComboBox
        '
        Me.Darlehensart_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Darlehensart_ComboBox.FormattingEnabled = True
        Me.Darlehensart_ComboBox.Items.AddRange(New Object() {"Annuitätendarlehen", "Tilgungsdarlehen", "Zinszahlungsdarlehen"})
        Me.Darlehensart_ComboBox.Location = New System.Drawing.Point(199, 19)
        Me.Darlehensart_ComboBox.Name = "Darlehensart_ComboBox"
        Me.Darlehensart_ComboBox.Size = New System.Drawing.Size(121, 21)
        Me.Darlehensart_ComboBox.TabIndex = 3
        Me.SchnelinfoToolTip1.SetToolTip(Me.Darlehensart_ComboBox, resources.GetString("Darlehensart_ComboBox.ToolTip"))
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.SystemColors.Control
        Me.Chart1.BorderlineColor = System.Drawing.SystemColors.WindowFrame
        Me.Chart1.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.Chart1.BorderlineWidth = 2
        Me.Chart1.BorderSkin.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Me.Chart1.BorderSkin.PageColor = System.Drawing.SystemColors.Control
        ChartArea6.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea6.AxisX.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Years
        ChartArea6.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Years
        ChartArea6.AxisX.IsMarginVisible = False
        ChartArea6.AxisX.MajorGrid.Interval = 0R
        ChartArea6.AxisX.MajorGrid.IntervalOffset = 0R
        ChartArea6.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Years
        ChartArea6.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Years
        ChartArea6.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea6.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea6.AxisY.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea6.AxisY.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea6.AxisY.MajorGrid.Interval = 0R
        ChartArea6.AxisY.MajorGrid.IntervalOffset = 0R
        ChartArea6.AxisY.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea6.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea6.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea6.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea6.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea6)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend6.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend6.ItemColumnSpacing = 10
        Legend6.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend6)
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = "Chart1"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series6.EmptyPointStyle.IsValueShownAsLabel = True
        Series6.Legend = "Legend1"
        Series6.MarkerColor = System.Drawing.Color.Blue
        Series6.Name = "Darlehenskapital"
        Series6.ToolTip = "#VALX  #VAL{C}"
        Series6.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Date]
        Series6.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series4.Legend = "Legend1"
        Series4.Name = "Zinsen/Gebühren insgesamt"
        Series4.ToolTip = "#VALX  #VAL{C}"
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Date]
        Series4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series3.Legend = "Legend1"
        Series3.Name = "Gesamtzahlung"
        Series3.ToolTip = "#VALX  #VAL{C}"
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Date]
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series5.Legend = "Legend1"
        Series5.Name = "Tilgung"
        Series5.ToolTip = "#VALX  #VAL{C}"
        Series5.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Date]
        Series5.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.Chart1.Series.Add(Series6)
        Me.Chart1.Series.Add(Series4)
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Series.Add(Series5)
        Me.Chart1.Size = New System.Drawing.Size(1091, 163)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        Me.Chart1.TextAntiAliasingQuality = System.Windows.Forms.DataVisualization.Charting.TextAntiAliasingQuality.SystemDefault
        Me.SchnelinfoToolTip1.SetToolTip(Me.Chart1, "Hier werden die Eckdaten des Darlehens grafisch dargestellt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wenn Sie mit d" &
        "er Maus den Linien entlanfahren, werden die Summen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "angezeigt.")
        '
        'FinanzplanDrucken
        '
        Me.FinanzplanDrucken.Image = My.Resources.Resources.printer
        Me.FinanzplanDrucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FinanzplanDrucken.Location = New System.Drawing.Point(928, 33)
        Me.FinanzplanDrucken.Name = "FinanzplanDrucken"
        Me.FinanzplanDrucken.Size = New System.Drawing.Size(164, 23)
        Me.FinanzplanDrucken.TabIndex = 7
        Me.FinanzplanDrucken.Text = "Ausdruck"
        Me.SchnelinfoToolTip1.SetToolTip(Me.FinanzplanDrucken, "Startet das Ausdruckformular")
        Me.FinanzplanDrucken.UseVisualStyleBackColor = True
        '
        'Darlehen_übernehmen_Button
        '
        Me.Darlehen_übernehmen_Button.Location = New System.Drawing.Point(928, 4)
        Me.Darlehen_übernehmen_Button.Name = "Darlehen_übernehmen_Button"
        Me.Darlehen_übernehmen_Button.Size = New System.Drawing.Size(164, 23)
        Me.Darlehen_übernehmen_Button.TabIndex = 6
        Me.Darlehen_übernehmen_Button.Text = "Darlehen übernehmen"
        Me.SchnelinfoToolTip1.SetToolTip(Me.Darlehen_übernehmen_Button, "Darlehen aus den Hauptdaten in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "den Finanzierungsplan übernehm" &
        "en")
        Me.Darlehen_übernehmen_Button.UseVisualStyleBackColor = True
        '
        'BRST_ZinsUpDown4
        '
        Me.BRST_ZinsUpDown4.DecimalPlaces = 4
        Me.BRST_ZinsUpDown4.Location = New System.Drawing.Point(168, 17)
        Me.BRST_ZinsUpDown4.Name = "BRST_ZinsUpDown4"
        Me.BRST_ZinsUpDown4.Size = New System.Drawing.Size(235, 20)
        Me.BRST_ZinsUpDown4.TabIndex = 1
        Me.BRST_ZinsUpDown4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SchnelinfoToolTip1.SetToolTip(Me.BRST_ZinsUpDown4, "Prozentssatz der Bereitstellungszinsen p.a.")
        '
        'BRSTZinsDateTimePicker
        '
        Me.BRSTZinsDateTimePicker.Location = New System.Drawing.Point(168, 47)
        Me.BRSTZinsDateTimePicker.Name = "BRSTZinsDateTimePicker"
        Me.BRSTZinsDateTimePicker.Size = New System.Drawing.Size(235, 20)
        Me.BRSTZinsDateTimePicker.TabIndex = 2
        Me.SchnelinfoToolTip1.SetToolTip(Me.BRSTZinsDateTimePicker, "Bitte geben Sie hier das Datum ein, ab dem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bereistellungszinsen von Ihr" &
        "er Bank gerechnet werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'BRST_Zins_Verrechnung_ComboBox
        '
        Me.BRST_Zins_Verrechnung_ComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BRST_Zins_Verrechnung_ComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BRST_Zins_Verrechnung_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BRST_Zins_Verrechnung_ComboBox.FormattingEnabled = True
        Me.BRST_Zins_Verrechnung_ComboBox.Items.AddRange(New Object() {"Zusätzlich zahlen", "Auf Darlehen aufschlagen", "Von Auszahlung einbehalten"})
        Me.BRST_Zins_Verrechnung_ComboBox.Location = New System.Drawing.Point(168, 79)
        Me.BRST_Zins_Verrechnung_ComboBox.Name = "BRST_Zins_Verrechnung_ComboBox"
        Me.BRST_Zins_Verrechnung_ComboBox.Size = New System.Drawing.Size(235, 21)
        Me.BRST_Zins_Verrechnung_ComboBox.TabIndex = 3
        Me.SchnelinfoToolTip1.SetToolTip(Me.BRST_Zins_Verrechnung_ComboBox, "Hier geben Sie an wie die Bereitstellungszinsen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "beglichen werden.")
        '
        'Zinsen_bis_Tilgung_Verrechnung_ComboBox
        '
        Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox.FormattingEnabled = True
        Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox.Items.AddRange(New Object() {"Zusätzlich zahlen", "Auf Darlehen aufschlagen", "Von Auszahlung einbehalten"})
        Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox.Location = New System.Drawing.Point(201, 17)
        Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox.Name = "Zinsen_bis_Tilgung_Verrechnung_ComboBox"
        Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox.Size = New System.Drawing.Size(200, 21)
        Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox.TabIndex = 1
        Me.SchnelinfoToolTip1.SetToolTip(Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox, "Hier können Sie festlegen, wie die Zinsen bis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zur ersten Tilgung begl" &
        "ichen werden.")
        '
        'Tilgung_sofort_CheckBox2
        '
        Me.Tilgung_sofort_CheckBox2.AutoSize = True
        Me.Tilgung_sofort_CheckBox2.Location = New System.Drawing.Point(201, 107)
        Me.Tilgung_sofort_CheckBox2.Name = "Tilgung_sofort_CheckBox2"
        Me.Tilgung_sofort_CheckBox2.Size = New System.Drawing.Size(156, 17)
        Me.Tilgung_sofort_CheckBox2.TabIndex = 3
        Me.Tilgung_sofort_CheckBox2.Text = "Tilgungs Anrechnung sofort"
        Me.SchnelinfoToolTip1.SetToolTip(Me.Tilgung_sofort_CheckBox2, "Funktion ist noch nicht aktiviert! ")
        Me.Tilgung_sofort_CheckBox2.UseVisualStyleBackColor = True
        '
        'Erste_Rate_ComboBox
        '
        Me.Erste_Rate_ComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Erste_Rate_ComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Erste_Rate_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Erste_Rate_ComboBox.FormattingEnabled = True
        Me.Erste_Rate_ComboBox.Items.AddRange(New Object() {"Nur Zinsen", "Volle Rate", "Zinsen/Tilgung anteilig"})
        Me.Erste_Rate_ComboBox.Location = New System.Drawing.Point(201, 74)
        Me.Erste_Rate_ComboBox.Name = "Erste_Rate_ComboBox"
        Me.Erste_Rate_ComboBox.Size = New System.Drawing.Size(200, 21)
        Me.Erste_Rate_ComboBox.TabIndex = 2
        Me.SchnelinfoToolTip1.SetToolTip(Me.Erste_Rate_ComboBox, "Hier können Sie angeben wie hoch die erste Rate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "berechnet wird." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Derzeit noch funktionslos")
        '
        'FBaustein_bearbeiten
        '
        Me.FBaustein_bearbeiten.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FBaustein_bearbeiten.Location = New System.Drawing.Point(928, 120)
        Me.FBaustein_bearbeiten.Name = "FBaustein_bearbeiten"
        Me.FBaustein_bearbeiten.Size = New System.Drawing.Size(164, 23)
        Me.FBaustein_bearbeiten.TabIndex = 8
        Me.FBaustein_bearbeiten.Text = "Baustein bearbeiten"
        Me.SchnelinfoToolTip1.SetToolTip(Me.FBaustein_bearbeiten, "Bearbeiten des ausgewählten " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Finanzierungsbausteins. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zum beenden der Bearbeitung erneut drücken.")
        Me.FBaustein_bearbeiten.UseVisualStyleBackColor = True
        '
        'Auszahlung_löschen_Button3
        '
        Me.Auszahlung_löschen_Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Auszahlung_löschen_Button3.Location = New System.Drawing.Point(353, 244)
        Me.Auszahlung_löschen_Button3.Name = "Auszahlung_löschen_Button3"
        Me.Auszahlung_löschen_Button3.Size = New System.Drawing.Size(138, 23)
        Me.Auszahlung_löschen_Button3.TabIndex = 6
        Me.Auszahlung_löschen_Button3.Text = "Auszahlung &löschen"
        Me.SchnelinfoToolTip1.SetToolTip(Me.Auszahlung_löschen_Button3, "Die ausgewählte Zeile wird gelöscht")
        Me.Auszahlung_löschen_Button3.UseVisualStyleBackColor = True
        '
        'Ändern_Auszahlung_Button2
        '
        Me.Ändern_Auszahlung_Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Ändern_Auszahlung_Button2.Location = New System.Drawing.Point(184, 244)
        Me.Ändern_Auszahlung_Button2.Name = "Ändern_Auszahlung_Button2"
        Me.Ändern_Auszahlung_Button2.Size = New System.Drawing.Size(138, 23)
        Me.Ändern_Auszahlung_Button2.TabIndex = 6
        Me.Ändern_Auszahlung_Button2.Text = "Auszahlung &ändern"
        Me.SchnelinfoToolTip1.SetToolTip(Me.Ändern_Auszahlung_Button2, "Änderung der ausgewählten " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Auszahlungsreihe")
        Me.Ändern_Auszahlung_Button2.UseVisualStyleBackColor = True
        '
        'Neue_Auszahlung_Button1
        '
        Me.Neue_Auszahlung_Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Neue_Auszahlung_Button1.Location = New System.Drawing.Point(8, 244)
        Me.Neue_Auszahlung_Button1.Name = "Neue_Auszahlung_Button1"
        Me.Neue_Auszahlung_Button1.Size = New System.Drawing.Size(138, 23)
        Me.Neue_Auszahlung_Button1.TabIndex = 6
        Me.Neue_Auszahlung_Button1.Text = "&neue Auszahlung"
        Me.SchnelinfoToolTip1.SetToolTip(Me.Neue_Auszahlung_Button1, "Hiermit legen Sie eine" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " neue Auszahlung an")
        Me.Neue_Auszahlung_Button1.UseVisualStyleBackColor = True
        '
        'Finanzierungsbausteine_DataGridView2
        '
        Me.Finanzierungsbausteine_DataGridView2.AllowUserToAddRows = False
        Me.Finanzierungsbausteine_DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Finanzierungsbausteine_DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Finanzierungsbausteine_DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Finanzierungsbausteine_DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.Finanzierungsbausteine_DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Finanzierungsbausteine_DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV2_Nummer, Me.DGV2_Kontobezeichnung, Me.DGV2_Darlehensart, Me.DGV2_Darlehenshöhe, Me.DGV2_Zinssatz, Me.DGV2_Tilgung, Me.DGV2_TilgungSofort, Me.DGV2_Tilgungsintervall, Me.DGV2_Auszahlungstag, Me.DGV2_Tilgungsbeginn, Me.DGV2_Laufzeit, Me.DGV2_Laufzeitintervall, Me.DGV2_Restdarlehen, Me.DGV2_Disagio_Proz, Me.DGV2_DisagioFinanziert, Me.DGV2_Disagiobetrag, Me.DGV2_AgioProz, Me.DGV2_Agiobetrag, Me.DGV2_KreditgebührProz, Me.DGV2_Kreditgebührbetrag, Me.DGV2_KreditgebVerrechnung, Me.DGV2_RestschuldversProz, Me.DGV2_RestschuldversicherungBetrag, Me.DGV2_Restschuldversicherungsverrechnung, Me.DGV2_Auszahlungsanzahl, Me.DGV2_BRST_Zinssatz, Me.DGV2_BRSTZInsen_Datum, Me.DGV2_BRSTZins_Verrechnung, Me.DGV2_Höhe_erste_Rate, Me.DGV2_Zinsen_bis_Tilgung, Me.DGV2_BRSTZ_verzinsen, Me.DGV2_Zinseszins_berechnen})
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Finanzierungsbausteine_DataGridView2.DefaultCellStyle = DataGridViewCellStyle25
        Me.Finanzierungsbausteine_DataGridView2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Finanzierungsbausteine_DataGridView2.Location = New System.Drawing.Point(-2, -2)
        Me.Finanzierungsbausteine_DataGridView2.Name = "Finanzierungsbausteine_DataGridView2"
        Me.Finanzierungsbausteine_DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Finanzierungsbausteine_DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.Finanzierungsbausteine_DataGridView2.Size = New System.Drawing.Size(924, 145)
        Me.Finanzierungsbausteine_DataGridView2.TabIndex = 0
        Me.SchnelinfoToolTip1.SetToolTip(Me.Finanzierungsbausteine_DataGridView2, "Hier werden alle Darlehnsdaten der Finanzierungen angezeigt")
        '
        'DGV2_Nummer
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N0"
        DataGridViewCellStyle27.NullValue = "0"
        Me.DGV2_Nummer.DefaultCellStyle = DataGridViewCellStyle27
        Me.DGV2_Nummer.HeaderText = "Darlehen Nr."
        Me.DGV2_Nummer.Name = "DGV2_Nummer"
        Me.DGV2_Nummer.ReadOnly = True
        Me.DGV2_Nummer.Width = 85
        '
        'DGV2_Kontobezeichnung
        '
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGV2_Kontobezeichnung.DefaultCellStyle = DataGridViewCellStyle28
        Me.DGV2_Kontobezeichnung.FillWeight = 200.0!
        Me.DGV2_Kontobezeichnung.HeaderText = "Kontenbezeichnung"
        Me.DGV2_Kontobezeichnung.MaxInputLength = 200
        Me.DGV2_Kontobezeichnung.Name = "DGV2_Kontobezeichnung"
        Me.DGV2_Kontobezeichnung.Width = 127
        '
        'DGV2_Darlehensart
        '
        Me.DGV2_Darlehensart.HeaderText = "Darlehensart"
        Me.DGV2_Darlehensart.Name = "DGV2_Darlehensart"
        Me.DGV2_Darlehensart.ReadOnly = True
        Me.DGV2_Darlehensart.Width = 92
        '
        'DGV2_Darlehenshöhe
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "C2"
        DataGridViewCellStyle29.NullValue = Nothing
        Me.DGV2_Darlehenshöhe.DefaultCellStyle = DataGridViewCellStyle29
        Me.DGV2_Darlehenshöhe.HeaderText = "Darlehenshöhe"
        Me.DGV2_Darlehenshöhe.MaxInputLength = 100
        Me.DGV2_Darlehenshöhe.Name = "DGV2_Darlehenshöhe"
        Me.DGV2_Darlehenshöhe.ReadOnly = True
        Me.DGV2_Darlehenshöhe.Width = 104
        '
        'DGV2_Zinssatz
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.Format = "#0.0000%"
        DataGridViewCellStyle30.NullValue = "0"
        Me.DGV2_Zinssatz.DefaultCellStyle = DataGridViewCellStyle30
        Me.DGV2_Zinssatz.HeaderText = "Zinssatz"
        Me.DGV2_Zinssatz.MaxInputLength = 100
        Me.DGV2_Zinssatz.Name = "DGV2_Zinssatz"
        Me.DGV2_Zinssatz.ReadOnly = True
        Me.DGV2_Zinssatz.Width = 71
        '
        'DGV2_Tilgung
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomCenter
        DataGridViewCellStyle31.Format = "#0.00000000000%"
        DataGridViewCellStyle31.NullValue = "0"
        Me.DGV2_Tilgung.DefaultCellStyle = DataGridViewCellStyle31
        Me.DGV2_Tilgung.HeaderText = "Tilgung"
        Me.DGV2_Tilgung.MaxInputLength = 100
        Me.DGV2_Tilgung.Name = "DGV2_Tilgung"
        Me.DGV2_Tilgung.ReadOnly = True
        Me.DGV2_Tilgung.Width = 67
        '
        'DGV2_TilgungSofort
        '
        Me.DGV2_TilgungSofort.HeaderText = "Tilgung sofort verrechnen"
        Me.DGV2_TilgungSofort.Name = "DGV2_TilgungSofort"
        Me.DGV2_TilgungSofort.ReadOnly = True
        Me.DGV2_TilgungSofort.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV2_TilgungSofort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV2_TilgungSofort.Width = 140
        '
        'DGV2_Tilgungsintervall
        '
        Me.DGV2_Tilgungsintervall.HeaderText = "Tilgungsintervall"
        Me.DGV2_Tilgungsintervall.MaxInputLength = 100
        Me.DGV2_Tilgungsintervall.Name = "DGV2_Tilgungsintervall"
        Me.DGV2_Tilgungsintervall.ReadOnly = True
        Me.DGV2_Tilgungsintervall.Width = 108
        '
        'DGV2_Auszahlungstag
        '
        DataGridViewCellStyle32.Format = "d"
        DataGridViewCellStyle32.NullValue = Nothing
        Me.DGV2_Auszahlungstag.DefaultCellStyle = DataGridViewCellStyle32
        Me.DGV2_Auszahlungstag.HeaderText = "Auszahlungstag"
        Me.DGV2_Auszahlungstag.MaxInputLength = 100
        Me.DGV2_Auszahlungstag.Name = "DGV2_Auszahlungstag"
        Me.DGV2_Auszahlungstag.ReadOnly = True
        Me.DGV2_Auszahlungstag.Width = 107
        '
        'DGV2_Tilgungsbeginn
        '
        DataGridViewCellStyle33.Format = "d"
        DataGridViewCellStyle33.NullValue = Nothing
        Me.DGV2_Tilgungsbeginn.DefaultCellStyle = DataGridViewCellStyle33
        Me.DGV2_Tilgungsbeginn.HeaderText = "Tilgungsbeginn"
        Me.DGV2_Tilgungsbeginn.MaxInputLength = 100
        Me.DGV2_Tilgungsbeginn.Name = "DGV2_Tilgungsbeginn"
        Me.DGV2_Tilgungsbeginn.ReadOnly = True
        Me.DGV2_Tilgungsbeginn.Width = 104
        '
        'DGV2_Laufzeit
        '
        DataGridViewCellStyle34.Format = "N4"
        DataGridViewCellStyle34.NullValue = Nothing
        Me.DGV2_Laufzeit.DefaultCellStyle = DataGridViewCellStyle34
        Me.DGV2_Laufzeit.HeaderText = "Laufzeit"
        Me.DGV2_Laufzeit.MaxInputLength = 100
        Me.DGV2_Laufzeit.Name = "DGV2_Laufzeit"
        Me.DGV2_Laufzeit.ReadOnly = True
        Me.DGV2_Laufzeit.Width = 69
        '
        'DGV2_Laufzeitintervall
        '
        Me.DGV2_Laufzeitintervall.HeaderText = "Laufzeit in"
        Me.DGV2_Laufzeitintervall.MaxInputLength = 100
        Me.DGV2_Laufzeitintervall.Name = "DGV2_Laufzeitintervall"
        Me.DGV2_Laufzeitintervall.ReadOnly = True
        Me.DGV2_Laufzeitintervall.Width = 74
        '
        'DGV2_Restdarlehen
        '
        DataGridViewCellStyle35.Format = "C2"
        DataGridViewCellStyle35.NullValue = "0"
        Me.DGV2_Restdarlehen.DefaultCellStyle = DataGridViewCellStyle35
        Me.DGV2_Restdarlehen.HeaderText = "Restdarlehen"
        Me.DGV2_Restdarlehen.MaxInputLength = 100
        Me.DGV2_Restdarlehen.Name = "DGV2_Restdarlehen"
        Me.DGV2_Restdarlehen.ReadOnly = True
        Me.DGV2_Restdarlehen.Width = 95
        '
        'DGV2_Disagio_Proz
        '
        DataGridViewCellStyle36.Format = "#0.0000000000%"
        DataGridViewCellStyle36.NullValue = "0"
        Me.DGV2_Disagio_Proz.DefaultCellStyle = DataGridViewCellStyle36
        Me.DGV2_Disagio_Proz.HeaderText = "Disagio in %"
        Me.DGV2_Disagio_Proz.MaxInputLength = 100
        Me.DGV2_Disagio_Proz.Name = "DGV2_Disagio_Proz"
        Me.DGV2_Disagio_Proz.ReadOnly = True
        Me.DGV2_Disagio_Proz.Width = 75
        '
        'DGV2_DisagioFinanziert
        '
        Me.DGV2_DisagioFinanziert.HeaderText = "Disagio mitfinanziert"
        Me.DGV2_DisagioFinanziert.Name = "DGV2_DisagioFinanziert"
        Me.DGV2_DisagioFinanziert.ReadOnly = True
        Me.DGV2_DisagioFinanziert.Width = 96
        '
        'DGV2_Disagiobetrag
        '
        DataGridViewCellStyle37.Format = "C2"
        DataGridViewCellStyle37.NullValue = Nothing
        Me.DGV2_Disagiobetrag.DefaultCellStyle = DataGridViewCellStyle37
        Me.DGV2_Disagiobetrag.HeaderText = "Disagiobetrag"
        Me.DGV2_Disagiobetrag.MaxInputLength = 100
        Me.DGV2_Disagiobetrag.Name = "DGV2_Disagiobetrag"
        Me.DGV2_Disagiobetrag.ReadOnly = True
        Me.DGV2_Disagiobetrag.Width = 97
        '
        'DGV2_AgioProz
        '
        DataGridViewCellStyle38.Format = "#0.0000000000%"
        DataGridViewCellStyle38.NullValue = "0"
        Me.DGV2_AgioProz.DefaultCellStyle = DataGridViewCellStyle38
        Me.DGV2_AgioProz.HeaderText = "Agio in Prozent"
        Me.DGV2_AgioProz.MaxInputLength = 100
        Me.DGV2_AgioProz.Name = "DGV2_AgioProz"
        Me.DGV2_AgioProz.ReadOnly = True
        Me.DGV2_AgioProz.Width = 95
        '
        'DGV2_Agiobetrag
        '
        DataGridViewCellStyle39.Format = "C2"
        DataGridViewCellStyle39.NullValue = Nothing
        Me.DGV2_Agiobetrag.DefaultCellStyle = DataGridViewCellStyle39
        Me.DGV2_Agiobetrag.HeaderText = "Agiobetrag"
        Me.DGV2_Agiobetrag.MaxInputLength = 100
        Me.DGV2_Agiobetrag.Name = "DGV2_Agiobetrag"
        Me.DGV2_Agiobetrag.ReadOnly = True
        Me.DGV2_Agiobetrag.Width = 83
        '
        'DGV2_KreditgebührProz
        '
        DataGridViewCellStyle40.Format = "#0.0000000000%"
        DataGridViewCellStyle40.NullValue = "0"
        Me.DGV2_KreditgebührProz.DefaultCellStyle = DataGridViewCellStyle40
        Me.DGV2_KreditgebührProz.HeaderText = "Kreditgebühr in %"
        Me.DGV2_KreditgebührProz.MaxInputLength = 100
        Me.DGV2_KreditgebührProz.Name = "DGV2_KreditgebührProz"
        Me.DGV2_KreditgebührProz.ReadOnly = True
        Me.DGV2_KreditgebührProz.Width = 95
        '
        'DGV2_Kreditgebührbetrag
        '
        DataGridViewCellStyle41.Format = "C2"
        DataGridViewCellStyle41.NullValue = Nothing
        Me.DGV2_Kreditgebührbetrag.DefaultCellStyle = DataGridViewCellStyle41
        Me.DGV2_Kreditgebührbetrag.HeaderText = "Kreditgebühr"
        Me.DGV2_Kreditgebührbetrag.MaxInputLength = 100
        Me.DGV2_Kreditgebührbetrag.Name = "DGV2_Kreditgebührbetrag"
        Me.DGV2_Kreditgebührbetrag.ReadOnly = True
        Me.DGV2_Kreditgebührbetrag.Width = 92
        '
        'DGV2_KreditgebVerrechnung
        '
        Me.DGV2_KreditgebVerrechnung.HeaderText = "Kreditgebühren Verrechnung"
        Me.DGV2_KreditgebVerrechnung.Name = "DGV2_KreditgebVerrechnung"
        Me.DGV2_KreditgebVerrechnung.ReadOnly = True
        Me.DGV2_KreditgebVerrechnung.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV2_KreditgebVerrechnung.Width = 153
        '
        'DGV2_RestschuldversProz
        '
        DataGridViewCellStyle42.Format = "#0.0000000000%"
        DataGridViewCellStyle42.NullValue = "0"
        Me.DGV2_RestschuldversProz.DefaultCellStyle = DataGridViewCellStyle42
        Me.DGV2_RestschuldversProz.HeaderText = "Restschuldversicherung in %"
        Me.DGV2_RestschuldversProz.MaxInputLength = 100
        Me.DGV2_RestschuldversProz.Name = "DGV2_RestschuldversProz"
        Me.DGV2_RestschuldversProz.ReadOnly = True
        Me.DGV2_RestschuldversProz.Width = 153
        '
        'DGV2_RestschuldversicherungBetrag
        '
        DataGridViewCellStyle43.Format = "C2"
        DataGridViewCellStyle43.NullValue = Nothing
        Me.DGV2_RestschuldversicherungBetrag.DefaultCellStyle = DataGridViewCellStyle43
        Me.DGV2_RestschuldversicherungBetrag.HeaderText = "Restschuldversicherung"
        Me.DGV2_RestschuldversicherungBetrag.MaxInputLength = 100
        Me.DGV2_RestschuldversicherungBetrag.Name = "DGV2_RestschuldversicherungBetrag"
        Me.DGV2_RestschuldversicherungBetrag.ReadOnly = True
        Me.DGV2_RestschuldversicherungBetrag.Width = 146
        '
        'DGV2_Restschuldversicherungsverrechnung
        '
        Me.DGV2_Restschuldversicherungsverrechnung.HeaderText = "Restschuldvers. Verrechnung"
        Me.DGV2_Restschuldversicherungsverrechnung.MaxInputLength = 100
        Me.DGV2_Restschuldversicherungsverrechnung.Name = "DGV2_Restschuldversicherungsverrechnung"
        Me.DGV2_Restschuldversicherungsverrechnung.ReadOnly = True
        Me.DGV2_Restschuldversicherungsverrechnung.Width = 157
        '
        'DGV2_Auszahlungsanzahl
        '
        DataGridViewCellStyle44.Format = "N0"
        DataGridViewCellStyle44.NullValue = "0"
        Me.DGV2_Auszahlungsanzahl.DefaultCellStyle = DataGridViewCellStyle44
        Me.DGV2_Auszahlungsanzahl.HeaderText = "Anzahl Auszahlungen"
        Me.DGV2_Auszahlungsanzahl.Name = "DGV2_Auszahlungsanzahl"
        Me.DGV2_Auszahlungsanzahl.ReadOnly = True
        Me.DGV2_Auszahlungsanzahl.Width = 123
        '
        'DGV2_BRST_Zinssatz
        '
        DataGridViewCellStyle45.Format = "#0.0000000000%"
        DataGridViewCellStyle45.NullValue = "0"
        Me.DGV2_BRST_Zinssatz.DefaultCellStyle = DataGridViewCellStyle45
        Me.DGV2_BRST_Zinssatz.HeaderText = "BRSTZinssatz"
        Me.DGV2_BRST_Zinssatz.Name = "DGV2_BRST_Zinssatz"
        Me.DGV2_BRST_Zinssatz.ReadOnly = True
        '
        'DGV2_BRSTZInsen_Datum
        '
        DataGridViewCellStyle46.Format = "D"
        DataGridViewCellStyle46.NullValue = Nothing
        Me.DGV2_BRSTZInsen_Datum.DefaultCellStyle = DataGridViewCellStyle46
        Me.DGV2_BRSTZInsen_Datum.HeaderText = "BRSTZinsen ab"
        Me.DGV2_BRSTZInsen_Datum.Name = "DGV2_BRSTZInsen_Datum"
        Me.DGV2_BRSTZInsen_Datum.ReadOnly = True
        Me.DGV2_BRSTZInsen_Datum.Width = 99
        '
        'DGV2_BRSTZins_Verrechnung
        '
        Me.DGV2_BRSTZins_Verrechnung.HeaderText = "BRSTZins Zahlung"
        Me.DGV2_BRSTZins_Verrechnung.Name = "DGV2_BRSTZins_Verrechnung"
        Me.DGV2_BRSTZins_Verrechnung.ReadOnly = True
        Me.DGV2_BRSTZins_Verrechnung.Width = 113
        '
        'DGV2_Höhe_erste_Rate
        '
        Me.DGV2_Höhe_erste_Rate.HeaderText = "Höhe der  1. Rate"
        Me.DGV2_Höhe_erste_Rate.Name = "DGV2_Höhe_erste_Rate"
        Me.DGV2_Höhe_erste_Rate.ReadOnly = True
        Me.DGV2_Höhe_erste_Rate.Width = 76
        '
        'DGV2_Zinsen_bis_Tilgung
        '
        Me.DGV2_Zinsen_bis_Tilgung.HeaderText = "Zinsen bis Tilgung"
        Me.DGV2_Zinsen_bis_Tilgung.Name = "DGV2_Zinsen_bis_Tilgung"
        Me.DGV2_Zinsen_bis_Tilgung.ReadOnly = True
        Me.DGV2_Zinsen_bis_Tilgung.Width = 108
        '
        'DGV2_BRSTZ_verzinsen
        '
        Me.DGV2_BRSTZ_verzinsen.HeaderText = "BRSTZ verzinsen"
        Me.DGV2_BRSTZ_verzinsen.Name = "DGV2_BRSTZ_verzinsen"
        Me.DGV2_BRSTZ_verzinsen.ReadOnly = True
        Me.DGV2_BRSTZ_verzinsen.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV2_BRSTZ_verzinsen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV2_BRSTZ_verzinsen.Width = 106
        '
        'DGV2_Zinseszins_berechnen
        '
        Me.DGV2_Zinseszins_berechnen.HeaderText = "Zinseszins berechnen"
        Me.DGV2_Zinseszins_berechnen.Name = "DGV2_Zinseszins_berechnen"
        Me.DGV2_Zinseszins_berechnen.ReadOnly = True
        Me.DGV2_Zinseszins_berechnen.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV2_Zinseszins_berechnen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV2_Zinseszins_berechnen.Width = 124
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "KrEditor-Mini-Projektdatei |*.krmp"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.CreatePrompt = True
        Me.SaveFileDialog1.Filter = "KrEditor-Mini-Projektdatei |*.krmp"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÖffnenToolStripMenuItem, Me.SpeichernToolStripMenuItem, Me.DruckenToolStripMenuItem, Me.ToolStripSeparator1, Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "&Datei"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Image = CType(resources.GetObject("ÖffnenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ÖffnenToolStripMenuItem.Text = "&Öffnen"
        Me.ÖffnenToolStripMenuItem.ToolTipText = "Öffnet ein vorher gespeichertes Darlehen."
        '
        'SpeichernToolStripMenuItem
        '
        Me.SpeichernToolStripMenuItem.Image = CType(resources.GetObject("SpeichernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
        Me.SpeichernToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SpeichernToolStripMenuItem.Text = "&Speichern"
        Me.SpeichernToolStripMenuItem.ToolTipText = "Hiermit sichern Sie Ihre Eingaben."
        '
        'DruckenToolStripMenuItem
        '
        Me.DruckenToolStripMenuItem.Image = CType(resources.GetObject("DruckenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        Me.DruckenToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DruckenToolStripMenuItem.Text = "&Drucken/Anzeigen"
        Me.DruckenToolStripMenuItem.ToolTipText = "Sie erhalten einen Druckbaren Tilgungsplan. Dieser kann" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " auch gesp" &
    "eichert werden"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Image = CType(resources.GetObject("BeendenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.BeendenToolStripMenuItem.Text = "&Beenden"
        Me.BeendenToolStripMenuItem.ToolTipText = "Das Programm wird beendet."
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoÜberKreditorToolStripMenuItem, Me.HilfedateiToolStripMenuItem})
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HilfeToolStripMenuItem.Text = "&Hilfe"
        '
        'InfoÜberKreditorToolStripMenuItem
        '
        Me.InfoÜberKreditorToolStripMenuItem.Image = CType(resources.GetObject("InfoÜberKreditorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InfoÜberKreditorToolStripMenuItem.Name = "InfoÜberKreditorToolStripMenuItem"
        Me.InfoÜberKreditorToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.InfoÜberKreditorToolStripMenuItem.Text = "&Info über Kreditor"
        '
        'HilfedateiToolStripMenuItem
        '
        Me.HilfedateiToolStripMenuItem.Name = "HilfedateiToolStripMenuItem"
        Me.HilfedateiToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.HilfedateiToolStripMenuItem.Text = "&?Hilfedatei"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(0, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1113, 644)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1105, 618)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Hauptdaten"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Chart2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox5)
        Me.SplitContainer1.Panel1MinSize = 160
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Chart1)
        Me.SplitContainer1.Panel2MinSize = 120
        Me.SplitContainer1.Size = New System.Drawing.Size(1095, 608)
        Me.SplitContainer1.SplitterDistance = 431
        Me.SplitContainer1.SplitterIncrement = 6
        Me.SplitContainer1.SplitterWidth = 10
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TilgungsübernahmeButton1)
        Me.GroupBox6.Controls.Add(Me.InfoTextBox1)
        Me.GroupBox6.Location = New System.Drawing.Point(692, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(396, 123)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Info-Box"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Darlehensart_ComboBox)
        Me.GroupBox4.Controls.Add(Me.RestdarlehenNumericUpDown1)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.AuszahlungDateTimePicker1)
        Me.GroupBox4.Controls.Add(Me.TilgungsbeginnDateTimePicker1)
        Me.GroupBox4.Controls.Add(Me.LaufzeitintervallComboBox)
        Me.GroupBox4.Controls.Add(Me.TilgungsIntervallComboBox1)
        Me.GroupBox4.Controls.Add(Me.LaufzeitUpDown1)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.CheckBox1)
        Me.GroupBox4.Controls.Add(Me.RateUpDown1)
        Me.GroupBox4.Controls.Add(Me.TilgungUpDown2)
        Me.GroupBox4.Controls.Add(Me.ZinsUpDown1)
        Me.GroupBox4.Controls.Add(Me.KapitalUpDown1)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(683, 123)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Grunddaten"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(567, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = " gewünschte Laufzeit"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(567, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Restschuldbetrag"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Leistungsrate"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Tilgung p.a."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Zinssatz p.a."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Darlehnskapital"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(567, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Tag der Vollauszahlung"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(567, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Tilgungsbeginn"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LaufzeitRestdarlehenLabel20)
        Me.GroupBox5.Controls.Add(Me.LaufzeitTrackBar1)
        Me.GroupBox5.Controls.Add(Me.LaufzeitRateNummerNumericUpDown1)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 132)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1088, 91)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Schnellberechnung auf Formel basierend"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GebührenGroupBox)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1105, 618)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Gebühren & Einstellungen"
        '
        'Label16
        '
        Me.Label16.AutoEllipsis = True
        Me.Label16.AutoSize = True
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkRed
        Me.Label16.Location = New System.Drawing.Point(75, 444)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(883, 42)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Bereitstellungszinsen und die sonstigen Zahlungsregelungen für die Zinsen bis Til" &
    "gungsbeginn sind als zusätzlich zu zahlen " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "oder als Aufschla" &
    "g auf das Darlehen möglich."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Zinseszins_CheckBox3)
        Me.GroupBox3.Controls.Add(Me.Tilgung_sofort_CheckBox2)
        Me.GroupBox3.Controls.Add(Label15)
        Me.GroupBox3.Controls.Add(Me.Erste_Rate_ComboBox)
        Me.GroupBox3.Controls.Add(Label11)
        Me.GroupBox3.Controls.Add(Me.Zinsen_bis_Tilgung_Verrechnung_ComboBox)
        Me.GroupBox3.Location = New System.Drawing.Point(427, 200)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(411, 135)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sonstige Zahlungsregelungen"
        '
        'Zinseszins_CheckBox3
        '
        Me.Zinseszins_CheckBox3.AutoSize = True
        Me.Zinseszins_CheckBox3.Location = New System.Drawing.Point(201, 48)
        Me.Zinseszins_CheckBox3.Name = "Zinseszins_CheckBox3"
        Me.Zinseszins_CheckBox3.Size = New System.Drawing.Size(129, 17)
        Me.Zinseszins_CheckBox3.TabIndex = 11
        Me.Zinseszins_CheckBox3.Text = "Zinseszins berechnen"
        Me.Zinseszins_CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BRSTZ_Zinseszins_CheckBox2)
        Me.GroupBox2.Controls.Add(Me.BRSTZinsDateTimePicker)
        Me.GroupBox2.Controls.Add(Label12)
        Me.GroupBox2.Controls.Add(Me.BRST_ZinsUpDown4)
        Me.GroupBox2.Controls.Add(Label13)
        Me.GroupBox2.Controls.Add(Label14)
        Me.GroupBox2.Controls.Add(Me.BRST_Zins_Verrechnung_ComboBox)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 200)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(415, 135)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bereitstellungszinsen"
        '
        'BRSTZ_Zinseszins_CheckBox2
        '
        Me.BRSTZ_Zinseszins_CheckBox2.AutoSize = True
        Me.BRSTZ_Zinseszins_CheckBox2.Location = New System.Drawing.Point(168, 107)
        Me.BRSTZ_Zinseszins_CheckBox2.Name = "BRSTZ_Zinseszins_CheckBox2"
        Me.BRSTZ_Zinseszins_CheckBox2.Size = New System.Drawing.Size(160, 17)
        Me.BRSTZ_Zinseszins_CheckBox2.TabIndex = 6
        Me.BRSTZ_Zinseszins_CheckBox2.Text = "Bereitstellungszins verzinsen"
        Me.BRSTZ_Zinseszins_CheckBox2.UseVisualStyleBackColor = True
        '
        'GebührenGroupBox
        '
        Me.GebührenGroupBox.Controls.Add(Label10)
        Me.GebührenGroupBox.Controls.Add(Me.Restschuldvers_in_Prozent_NumericUpDown)
        Me.GebührenGroupBox.Controls.Add(Me.RestschuldversicherungNumericUpDown)
        Me.GebührenGroupBox.Controls.Add(RestschuldversicherungLabel)
        Me.GebührenGroupBox.Controls.Add(Me.RestschuldversicherungsverrechnungComboBox)
        Me.GebührenGroupBox.Controls.Add(RestschuldversicherungsverrechnungLabel)
        Me.GebührenGroupBox.Controls.Add(Label9)
        Me.GebührenGroupBox.Controls.Add(Me.Kreditgebühr_Prozent_NumericUpDown)
        Me.GebührenGroupBox.Controls.Add(KreditgebührLabel)
        Me.GebührenGroupBox.Controls.Add(Me.KreditgebührNumericUpDown)
        Me.GebührenGroupBox.Controls.Add(Me.KreditgebührverrechnungComboBox)
        Me.GebührenGroupBox.Controls.Add(KreditgebührverrechnungLabel)
        Me.GebührenGroupBox.Location = New System.Drawing.Point(427, 6)
        Me.GebührenGroupBox.Name = "GebührenGroupBox"
        Me.GebührenGroupBox.Size = New System.Drawing.Size(411, 188)
        Me.GebührenGroupBox.TabIndex = 1
        Me.GebührenGroupBox.TabStop = False
        Me.GebührenGroupBox.Text = "Gebühren"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(AgiobetragLabel)
        Me.GroupBox1.Controls.Add(Me.Agio_in__NumericUpDown)
        Me.GroupBox1.Controls.Add(Me.AgiobetragNumericUpDown)
        Me.GroupBox1.Controls.Add(Agio_in__Label)
        Me.GroupBox1.Controls.Add(Me.DisagiobetragNumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.Darlehen_um_Disagio_erhöhenCheckBox)
        Me.GroupBox1.Controls.Add(Me.Disagio_in__NumericUpDown)
        Me.GroupBox1.Controls.Add(Disagio_in__Label)
        Me.GroupBox1.Controls.Add(DisagiobetragLabel)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(415, 188)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Disagio/Agio"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TabPage4.Controls.Add(Me.Auszahlung_löschen_Button3)
        Me.TabPage4.Controls.Add(Me.Ändern_Auszahlung_Button2)
        Me.TabPage4.Controls.Add(Me.Neue_Auszahlung_Button1)
        Me.TabPage4.Controls.Add(Me.AuszahlungenDataGridView2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1105, 618)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Auszahlungen"
        '
        'AuszahlungenDataGridView2
        '
        Me.AuszahlungenDataGridView2.AllowUserToAddRows = False
        Me.AuszahlungenDataGridView2.AllowUserToDeleteRows = False
        Me.AuszahlungenDataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle47.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AuszahlungenDataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle47
        Me.AuszahlungenDataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AuszahlungenDataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV1_Auszahlungstag, Me.DGV1_Auszahlungstext, Me.DGV1_Auszahlungsbetrag, Me.DGV1_NettoAuszahlung, Me.DGV1_Auszahlung_in_Prozent, Me.DGV1_Auszahlung_gesamt, Me.DGV1_Number})
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AuszahlungenDataGridView2.DefaultCellStyle = DataGridViewCellStyle48
        Me.AuszahlungenDataGridView2.Location = New System.Drawing.Point(8, 6)
        Me.AuszahlungenDataGridView2.Name = "AuszahlungenDataGridView2"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AuszahlungenDataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle49
        Me.AuszahlungenDataGridView2.Size = New System.Drawing.Size(1033, 200)
        Me.AuszahlungenDataGridView2.TabIndex = 0
        '
        'DGV1_Auszahlungstag
        '
        DataGridViewCellStyle50.Format = "D"
        Me.DGV1_Auszahlungstag.DefaultCellStyle = DataGridViewCellStyle50
        Me.DGV1_Auszahlungstag.HeaderText = "Auszahlungstag"
        Me.DGV1_Auszahlungstag.Name = "DGV1_Auszahlungstag"
        Me.DGV1_Auszahlungstag.ReadOnly = True
        Me.DGV1_Auszahlungstag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV1_Auszahlungstag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV1_Auszahlungstag.Width = 200
        '
        'DGV1_Auszahlungstext
        '
        DataGridViewCellStyle51.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle51.NullValue = Nothing
        Me.DGV1_Auszahlungstext.DefaultCellStyle = DataGridViewCellStyle51
        Me.DGV1_Auszahlungstext.HeaderText = "Auszahlungstext"
        Me.DGV1_Auszahlungstext.MaxInputLength = 200
        Me.DGV1_Auszahlungstext.Name = "DGV1_Auszahlungstext"
        Me.DGV1_Auszahlungstext.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV1_Auszahlungstext.Width = 150
        '
        'DGV1_Auszahlungsbetrag
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle52.Format = "C2"
        DataGridViewCellStyle52.NullValue = "0"
        Me.DGV1_Auszahlungsbetrag.DefaultCellStyle = DataGridViewCellStyle52
        Me.DGV1_Auszahlungsbetrag.HeaderText = "Auszahlungsbetrag"
        Me.DGV1_Auszahlungsbetrag.Name = "DGV1_Auszahlungsbetrag"
        Me.DGV1_Auszahlungsbetrag.ReadOnly = True
        Me.DGV1_Auszahlungsbetrag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV1_Auszahlungsbetrag.Width = 150
        '
        'DGV1_NettoAuszahlung
        '
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle53.Format = "C2"
        DataGridViewCellStyle53.NullValue = Nothing
        Me.DGV1_NettoAuszahlung.DefaultCellStyle = DataGridViewCellStyle53
        Me.DGV1_NettoAuszahlung.HeaderText = "Netto-Auszahlung"
        Me.DGV1_NettoAuszahlung.Name = "DGV1_NettoAuszahlung"
        Me.DGV1_NettoAuszahlung.ReadOnly = True
        Me.DGV1_NettoAuszahlung.Width = 150
        '
        'DGV1_Auszahlung_in_Prozent
        '
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle54.Format = "#0.00000000 %"
        DataGridViewCellStyle54.NullValue = "0"
        Me.DGV1_Auszahlung_in_Prozent.DefaultCellStyle = DataGridViewCellStyle54
        Me.DGV1_Auszahlung_in_Prozent.HeaderText = "Auszahlung in Prozent"
        Me.DGV1_Auszahlung_in_Prozent.Name = "DGV1_Auszahlung_in_Prozent"
        Me.DGV1_Auszahlung_in_Prozent.ReadOnly = True
        Me.DGV1_Auszahlung_in_Prozent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DGV1_Auszahlung_gesamt
        '
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle55.Format = "C2"
        DataGridViewCellStyle55.NullValue = "0"
        Me.DGV1_Auszahlung_gesamt.DefaultCellStyle = DataGridViewCellStyle55
        Me.DGV1_Auszahlung_gesamt.HeaderText = "Auszahlung gesamt"
        Me.DGV1_Auszahlung_gesamt.Name = "DGV1_Auszahlung_gesamt"
        Me.DGV1_Auszahlung_gesamt.ReadOnly = True
        Me.DGV1_Auszahlung_gesamt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV1_Auszahlung_gesamt.Width = 150
        '
        'DGV1_Number
        '
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle56.Format = "N0"
        DataGridViewCellStyle56.NullValue = "0"
        Me.DGV1_Number.DefaultCellStyle = DataGridViewCellStyle56
        Me.DGV1_Number.HeaderText = "Nummer"
        Me.DGV1_Number.Name = "DGV1_Number"
        Me.DGV1_Number.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.SplitContainer2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1105, 618)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Finanzierungsplan"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.AutoScroll = True
        Me.SplitContainer2.Panel1.Controls.Add(Me.FBaustein_bearbeiten)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Finanzierungsbausteine_DataGridView2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.FinPlanAuszahlungenDataGridView)
        Me.SplitContainer2.Panel1.Controls.Add(Me.FPlan_Laden_Button)
        Me.SplitContainer2.Panel1.Controls.Add(Me.FPlan_speichern_Button)
        Me.SplitContainer2.Panel1.Controls.Add(Me.FinanzplanDrucken)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Darlehen_übernehmen_Button)
        Me.SplitContainer2.Panel1MinSize = 100
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Panel2MinSize = 10
        Me.SplitContainer2.Size = New System.Drawing.Size(1099, 612)
        Me.SplitContainer2.SplitterDistance = 258
        Me.SplitContainer2.TabIndex = 0
        '
        'FinPlanAuszahlungenDataGridView
        '
        Me.FinPlanAuszahlungenDataGridView.AllowUserToAddRows = False
        Me.FinPlanAuszahlungenDataGridView.AllowUserToDeleteRows = False
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle57.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle57.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle57.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle57.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle57.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FinPlanAuszahlungenDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle57
        Me.FinPlanAuszahlungenDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FinPlanAuszahlungenDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV3_DarlNummer, Me.DGV3_Ausz_Kontobezeichnung, Me.DGV3_Auszahlungstag, Me.DGV3_Auszahlugstext, Me.DGV3_Auszahlungsbeträge, Me.DGV3_Netto_Auszahlung, Me.DGV3_AuszahlugeninProznt, Me.DGV3_Auszahlungen_insgesamt, Me.DGV3_AusNummer})
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle58.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FinPlanAuszahlungenDataGridView.DefaultCellStyle = DataGridViewCellStyle58
        Me.FinPlanAuszahlungenDataGridView.Location = New System.Drawing.Point(-1, 149)
        Me.FinPlanAuszahlungenDataGridView.Name = "FinPlanAuszahlungenDataGridView"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle59.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle59.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle59.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle59.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle59.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FinPlanAuszahlungenDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle59
        Me.FinPlanAuszahlungenDataGridView.RowHeadersVisible = False
        Me.FinPlanAuszahlungenDataGridView.Size = New System.Drawing.Size(1095, 105)
        Me.FinPlanAuszahlungenDataGridView.TabIndex = 1
        '
        'DGV3_DarlNummer
        '
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle60.Format = "N0"
        DataGridViewCellStyle60.NullValue = "0"
        Me.DGV3_DarlNummer.DefaultCellStyle = DataGridViewCellStyle60
        Me.DGV3_DarlNummer.HeaderText = "Darlehen Nr."
        Me.DGV3_DarlNummer.Name = "DGV3_DarlNummer"
        Me.DGV3_DarlNummer.ReadOnly = True
        Me.DGV3_DarlNummer.ToolTipText = "Der zugehörige Finanzierungsbaustein/Darlehensnummer"
        Me.DGV3_DarlNummer.Width = 52
        '
        'DGV3_Ausz_Kontobezeichnung
        '
        Me.DGV3_Ausz_Kontobezeichnung.HeaderText = "Kontenbezeichnung"
        Me.DGV3_Ausz_Kontobezeichnung.Name = "DGV3_Ausz_Kontobezeichnung"
        Me.DGV3_Ausz_Kontobezeichnung.ReadOnly = True
        Me.DGV3_Ausz_Kontobezeichnung.ToolTipText = "Die Kontobezeichnung wird hier angezeigt"
        Me.DGV3_Ausz_Kontobezeichnung.Width = 150
        '
        'DGV3_Auszahlungstag
        '
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle61.Format = "D"
        DataGridViewCellStyle61.NullValue = Nothing
        Me.DGV3_Auszahlungstag.DefaultCellStyle = DataGridViewCellStyle61
        Me.DGV3_Auszahlungstag.HeaderText = "Auszahlungstag"
        Me.DGV3_Auszahlungstag.Name = "DGV3_Auszahlungstag"
        Me.DGV3_Auszahlungstag.ReadOnly = True
        Me.DGV3_Auszahlungstag.ToolTipText = "Der Tag der Auszahlung"
        Me.DGV3_Auszahlungstag.Width = 180
        '
        'DGV3_Auszahlugstext
        '
        DataGridViewCellStyle62.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGV3_Auszahlugstext.DefaultCellStyle = DataGridViewCellStyle62
        Me.DGV3_Auszahlugstext.HeaderText = "Auszahlungstext"
        Me.DGV3_Auszahlugstext.Name = "DGV3_Auszahlugstext"
        Me.DGV3_Auszahlugstext.ToolTipText = "Hier können Sie einen Text eingeben"
        Me.DGV3_Auszahlugstext.Width = 180
        '
        'DGV3_Auszahlungsbeträge
        '
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle63.Format = "C2"
        DataGridViewCellStyle63.NullValue = "0"
        Me.DGV3_Auszahlungsbeträge.DefaultCellStyle = DataGridViewCellStyle63
        Me.DGV3_Auszahlungsbeträge.HeaderText = "Auszahlungsbetrag"
        Me.DGV3_Auszahlungsbeträge.Name = "DGV3_Auszahlungsbeträge"
        Me.DGV3_Auszahlungsbeträge.ReadOnly = True
        Me.DGV3_Auszahlungsbeträge.ToolTipText = "Die Höhe der Auszahlung"
        Me.DGV3_Auszahlungsbeträge.Width = 120
        '
        'DGV3_Netto_Auszahlung
        '
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle64.Format = "C2"
        DataGridViewCellStyle64.NullValue = "0"
        Me.DGV3_Netto_Auszahlung.DefaultCellStyle = DataGridViewCellStyle64
        Me.DGV3_Netto_Auszahlung.HeaderText = "Netto-Auszahlung"
        Me.DGV3_Netto_Auszahlung.Name = "DGV3_Netto_Auszahlung"
        Me.DGV3_Netto_Auszahlung.ReadOnly = True
        Me.DGV3_Netto_Auszahlung.ToolTipText = "Höhe der AUszahlung abzüglich Gebühren ,Disagio und Agio"
        Me.DGV3_Netto_Auszahlung.Width = 120
        '
        'DGV3_AuszahlugeninProznt
        '
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.Format = "#0.000000%"
        DataGridViewCellStyle65.NullValue = "0"
        Me.DGV3_AuszahlugeninProznt.DefaultCellStyle = DataGridViewCellStyle65
        Me.DGV3_AuszahlugeninProznt.HeaderText = "Auszahlung in Prozent"
        Me.DGV3_AuszahlugeninProznt.Name = "DGV3_AuszahlugeninProznt"
        Me.DGV3_AuszahlugeninProznt.ReadOnly = True
        Me.DGV3_AuszahlugeninProznt.ToolTipText = "AUszahlung in Prozent des zugehörigen Darlehens"
        '
        'DGV3_Auszahlungen_insgesamt
        '
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle66.Format = "C2"
        DataGridViewCellStyle66.NullValue = "0"
        Me.DGV3_Auszahlungen_insgesamt.DefaultCellStyle = DataGridViewCellStyle66
        Me.DGV3_Auszahlungen_insgesamt.HeaderText = "Auszahlung gesamt"
        Me.DGV3_Auszahlungen_insgesamt.Name = "DGV3_Auszahlungen_insgesamt"
        Me.DGV3_Auszahlungen_insgesamt.ReadOnly = True
        Me.DGV3_Auszahlungen_insgesamt.ToolTipText = "Die Gesamtauszahlung des zugehörigen Darlehens"
        Me.DGV3_Auszahlungen_insgesamt.Width = 120
        '
        'DGV3_AusNummer
        '
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle67.Format = "N0"
        DataGridViewCellStyle67.NullValue = "0"
        Me.DGV3_AusNummer.DefaultCellStyle = DataGridViewCellStyle67
        Me.DGV3_AusNummer.HeaderText = "Nummer"
        Me.DGV3_AusNummer.Name = "DGV3_AusNummer"
        Me.DGV3_AusNummer.ToolTipText = "Hier wird lfd. Nummer der Auszahlung angezeigt"
        Me.DGV3_AusNummer.Width = 52
        '
        'FPlan_Laden_Button
        '
        Me.FPlan_Laden_Button.Image = My.Resources.Resources.folder_open_document_text
        Me.FPlan_Laden_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FPlan_Laden_Button.Location = New System.Drawing.Point(928, 91)
        Me.FPlan_Laden_Button.Name = "FPlan_Laden_Button"
        Me.FPlan_Laden_Button.Size = New System.Drawing.Size(164, 23)
        Me.FPlan_Laden_Button.TabIndex = 7
        Me.FPlan_Laden_Button.Text = "FPlan laden"
        Me.FPlan_Laden_Button.UseVisualStyleBackColor = True
        '
        'FPlan_speichern_Button
        '
        Me.FPlan_speichern_Button.Image = My.Resources.Resources.save_accept
        Me.FPlan_speichern_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FPlan_speichern_Button.Location = New System.Drawing.Point(928, 62)
        Me.FPlan_speichern_Button.Name = "FPlan_speichern_Button"
        Me.FPlan_speichern_Button.Size = New System.Drawing.Size(164, 23)
        Me.FPlan_speichern_Button.TabIndex = 7
        Me.FPlan_speichern_Button.Text = "FPlan speichern"
        Me.FPlan_speichern_Button.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.GesamtPlanDataGridView3)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.FinanzierungsplanChart3)
        Me.SplitContainer3.Panel2MinSize = 30
        Me.SplitContainer3.Size = New System.Drawing.Size(1099, 350)
        Me.SplitContainer3.SplitterDistance = 158
        Me.SplitContainer3.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 674)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(1113, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Help\KreditorMini.chm"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem1, Me.EinstellungenToolStripMenuItem, Me.HilfeToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1113, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem1
        '
        Me.DateiToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÖffnenToolStripMenuItem1, Me.SpeichernToolStripMenuItem1, Me.ToolStripSeparator2, Me.DruckenToolStripMenuItem1, Me.ToolStripSeparator3, Me.BeendenToolStripMenuItem1})
        Me.DateiToolStripMenuItem1.Name = "DateiToolStripMenuItem1"
        Me.DateiToolStripMenuItem1.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem1.Text = "&Datei"
        Me.DateiToolStripMenuItem1.ToolTipText = "Menü für Datei und Ausgabeoperationen-"
        '
        'ÖffnenToolStripMenuItem1
        '
        Me.ÖffnenToolStripMenuItem1.Image = My.Resources.Resources.folder_open_document_text
        Me.ÖffnenToolStripMenuItem1.Name = "ÖffnenToolStripMenuItem1"
        Me.ÖffnenToolStripMenuItem1.Size = New System.Drawing.Size(157, 22)
        Me.ÖffnenToolStripMenuItem1.Text = "&Öffnen"
        Me.ÖffnenToolStripMenuItem1.ToolTipText = "Hiermit können Sie eine Kreditordatei öffnen."
        '
        'SpeichernToolStripMenuItem1
        '
        Me.SpeichernToolStripMenuItem1.Image = My.Resources.Resources.save_accept
        Me.SpeichernToolStripMenuItem1.Name = "SpeichernToolStripMenuItem1"
        Me.SpeichernToolStripMenuItem1.Size = New System.Drawing.Size(157, 22)
        Me.SpeichernToolStripMenuItem1.Text = "&Speichern unter"
        Me.SpeichernToolStripMenuItem1.ToolTipText = "Speichert Ihre Eingaben als Kreditordatei."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(154, 6)
        '
        'DruckenToolStripMenuItem1
        '
        Me.DruckenToolStripMenuItem1.Image = My.Resources.Resources.printer
        Me.DruckenToolStripMenuItem1.Name = "DruckenToolStripMenuItem1"
        Me.DruckenToolStripMenuItem1.Size = New System.Drawing.Size(157, 22)
        Me.DruckenToolStripMenuItem1.Text = "&Drucken"
        Me.DruckenToolStripMenuItem1.ToolTipText = "Öffnet einen druckbaren Tilgungsplan, der auch als" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "XAML (Flussdokument)" &
    " gespeichert oder eingelesen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "werden kann."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(154, 6)
        '
        'BeendenToolStripMenuItem1
        '
        Me.BeendenToolStripMenuItem1.Image = My.Resources.Resources.fileclose
        Me.BeendenToolStripMenuItem1.Name = "BeendenToolStripMenuItem1"
        Me.BeendenToolStripMenuItem1.Size = New System.Drawing.Size(157, 22)
        Me.BeendenToolStripMenuItem1.Text = "&Beenden"
        Me.BeendenToolStripMenuItem1.ToolTipText = "Beendet das Programm."
        '
        'EinstellungenToolStripMenuItem
        '
        Me.EinstellungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StandartDarlehenÖffnenToolStripMenuItem, Me.StandartdarlehenFestlegenToolStripMenuItem})
        Me.EinstellungenToolStripMenuItem.Name = "EinstellungenToolStripMenuItem"
        Me.EinstellungenToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.EinstellungenToolStripMenuItem.Text = "&Einstellungen"
        '
        'StandartDarlehenÖffnenToolStripMenuItem
        '
        Me.StandartDarlehenÖffnenToolStripMenuItem.Name = "StandartDarlehenÖffnenToolStripMenuItem"
        Me.StandartDarlehenÖffnenToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.StandartDarlehenÖffnenToolStripMenuItem.Text = "Standart Darlehen &öffnen"
        '
        'StandartdarlehenFestlegenToolStripMenuItem
        '
        Me.StandartdarlehenFestlegenToolStripMenuItem.Name = "StandartdarlehenFestlegenToolStripMenuItem"
        Me.StandartdarlehenFestlegenToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.StandartdarlehenFestlegenToolStripMenuItem.Text = "Standartdarlehen &festlegen"
        '
        'HilfeToolStripMenuItem1
        '
        Me.HilfeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoÜberKreditorToolStripMenuItem1, Me.HilfeÖffnenToolStripMenuItem, Me.NachUpdateSuchenToolStripMenuItem})
        Me.HilfeToolStripMenuItem1.Name = "HilfeToolStripMenuItem1"
        Me.HilfeToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.HilfeToolStripMenuItem1.Text = "&Hilfe"
        Me.HilfeToolStripMenuItem1.ToolTipText = "Menü für Hilfe und Informationen."
        '
        'InfoÜberKreditorToolStripMenuItem1
        '
        Me.InfoÜberKreditorToolStripMenuItem1.Image = My.Resources.Resources.info
        Me.InfoÜberKreditorToolStripMenuItem1.Name = "InfoÜberKreditorToolStripMenuItem1"
        Me.InfoÜberKreditorToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        Me.InfoÜberKreditorToolStripMenuItem1.Text = "&Info über KrEditor Mini"
        Me.InfoÜberKreditorToolStripMenuItem1.ToolTipText = "Öffnet das Informationsfenster."
        '
        'HilfeÖffnenToolStripMenuItem
        '
        Me.HilfeÖffnenToolStripMenuItem.Image = My.Resources.Resources.Help_info
        Me.HilfeÖffnenToolStripMenuItem.Name = "HilfeÖffnenToolStripMenuItem"
        Me.HilfeÖffnenToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.HilfeÖffnenToolStripMenuItem.Text = "&?Hilfe öffnen"
        Me.HilfeÖffnenToolStripMenuItem.ToolTipText = "Öffnet die Hilfedatei."
        '
        'NachUpdateSuchenToolStripMenuItem
        '
        Me.NachUpdateSuchenToolStripMenuItem.Image = My.Resources.Resources.info
        Me.NachUpdateSuchenToolStripMenuItem.Name = "NachUpdateSuchenToolStripMenuItem"
        Me.NachUpdateSuchenToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.NachUpdateSuchenToolStripMenuItem.Text = "Nach Update suchen"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1113, 696)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "KrEditor Mini 1.9.0.1"
        CType(Me.RateUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaufzeitTrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaufzeitRateNummerNumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RestdarlehenNumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaufzeitUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TilgungUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZinsUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KapitalUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Agio_in__NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AgiobetragNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisagiobetragNumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Disagio_in__NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Restschuldvers_in_Prozent_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RestschuldversicherungNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kreditgebühr_Prozent_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditgebührNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GesamtPlanDataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinanzierungsplanChart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BRST_ZinsUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Finanzierungsbausteine_DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GebührenGroupBox.ResumeLayout(False)
        Me.GebührenGroupBox.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.AuszahlungenDataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.FinPlanAuszahlungenDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
