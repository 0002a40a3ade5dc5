Imports System.ComponentModel
Partial Class FRMXXFILT
    Inherits FRM__CHIL

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents pnFill As SytaVan.NTSPanel
    Public WithEvents GridColumn11 As SytaVan.NTSGridColumn
    Public WithEvents cmdConferma As SytaVan.NTSButton
    Public WithEvents cmdRimuovi As SytaVan.NTSButton
    Public WithEvents cmdEsci As SytaVan.NTSButton
    Public WithEvents ceCommentato As SytaVan.NTSXXMIUS
    Public WithEvents ceCreato As SytaVan.NTSXXMIUS
    Public WithEvents edXx_dataa As SytaVan.NTSTextBoxData
    Public WithEvents lbA As SytaVan.NTSLabel
    Public WithEvents edXx_datada As SytaVan.NTSTextBoxData
    Public WithEvents lbDataCreazione As SytaVan.NTSLabel
    Public WithEvents cmdCommenti As SytaVan.NTSButton
    Public WithEvents lbBackAll As SytaVan.NTSLabel
    Public WithEvents cbXx_allegati As SytaVan.NTSComboBox
    Public WithEvents lbAllegati As SytaVan.NTSLabel
    Public WithEvents fmFiltri As SytaVan.NTSGroupBox
    Public WithEvents edXx_testo As SytaVan.NTSTextBoxStr
    Public WithEvents lbFiltro As SytaVan.NTSLabel
    Public WithEvents pnFiltriAllegato As SytaVan.NTSPanel
    Public WithEvents edXx_nomefile As SytaVan.NTSTextBoxStr
    Public WithEvents lbText As SytaVan.NTSLabel
    Public WithEvents edXx_codart As SytaVan.NTSTextBoxStr
    Public WithEvents lbDesArtClie As SytaVan.NTSLabel
    Public WithEvents edXx_clie As SytaVan.NTSTextBoxNum
    Public WithEvents lbClieArt As SytaVan.NTSLabel
    Public WithEvents pnDocu As SytaVan.NTSPanel
    Public WithEvents lbVersione As SytaVan.NTSLabel
    Public WithEvents lbNum As SytaVan.NTSLabel
    Public WithEvents lbSerie As SytaVan.NTSLabel
    Public WithEvents edXx_serie As SytaVan.NTSTextBoxStr
    Public WithEvents lbAnno As SytaVan.NTSLabel
    Public WithEvents edXx_vers As SytaVan.NTSTextBoxNum
    Public WithEvents edXx_num As SytaVan.NTSTextBoxNum
    Public WithEvents edXx_anno As SytaVan.NTSTextBoxNum
    Public WithEvents pnArtClie As SytaVan.NTSPanel
    Public WithEvents cmdDelCreato As SytaVan.NTSButton
    Public WithEvents cmdSelezionaCreato As SytaVan.NTSButton
    Public WithEvents cmdDelComm As SytaVan.NTSButton
    Public WithEvents lbCreatoDa As SytaVan.NTSLabel
    Public WithEvents lbCommentatoDa As SytaVan.NTSLabel
    Public WithEvents cmdCreatoSeStesso As SytaVan.NTSButton
    Public WithEvents cmdCommSeStesso As SytaVan.NTSButton

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMXXFILT))
        Me.pnAll = New SytaVan.NTSPanel
        Me.pnFill = New SytaVan.NTSPanel
        Me.fmFiltri = New SytaVan.NTSGroupBox
        Me.cmdDelComm = New SytaVan.NTSButton
        Me.cmdDelCreato = New SytaVan.NTSButton
        Me.edXx_testo = New SytaVan.NTSTextBoxStr
        Me.edXx_datada = New SytaVan.NTSTextBoxData
        Me.cmdConferma = New SytaVan.NTSButton
        Me.cbXx_allegati = New SytaVan.NTSComboBox
        Me.cmdRimuovi = New SytaVan.NTSButton
        Me.cmdEsci = New SytaVan.NTSButton
        Me.cmdCreatoSeStesso = New SytaVan.NTSButton
        Me.cmdSelezionaCreato = New SytaVan.NTSButton
        Me.cmdCommSeStesso = New SytaVan.NTSButton
        Me.ceCommentato = New SytaVan.NTSXXMIUS
        Me.cmdCommenti = New SytaVan.NTSButton
        Me.ceCreato = New SytaVan.NTSXXMIUS
        Me.lbCommentatoDa = New SytaVan.NTSLabel
        Me.lbCreatoDa = New SytaVan.NTSLabel
        Me.lbDataCreazione = New SytaVan.NTSLabel
        Me.lbFiltro = New SytaVan.NTSLabel
        Me.edXx_dataa = New SytaVan.NTSTextBoxData
        Me.lbAllegati = New SytaVan.NTSLabel
        Me.lbA = New SytaVan.NTSLabel
        Me.pnDocu = New SytaVan.NTSPanel
        Me.edXx_vers = New SytaVan.NTSTextBoxNum
        Me.edXx_num = New SytaVan.NTSTextBoxNum
        Me.edXx_anno = New SytaVan.NTSTextBoxNum
        Me.lbVersione = New SytaVan.NTSLabel
        Me.lbNum = New SytaVan.NTSLabel
        Me.lbSerie = New SytaVan.NTSLabel
        Me.edXx_serie = New SytaVan.NTSTextBoxStr
        Me.lbAnno = New SytaVan.NTSLabel
        Me.pnFiltriAllegato = New SytaVan.NTSPanel
        Me.edXx_nomefile = New SytaVan.NTSTextBoxStr
        Me.lbText = New SytaVan.NTSLabel
        Me.pnArtClie = New SytaVan.NTSPanel
        Me.edXx_codart = New SytaVan.NTSTextBoxStr
        Me.lbDesArtClie = New SytaVan.NTSLabel
        Me.edXx_clie = New SytaVan.NTSTextBoxNum
        Me.lbClieArt = New SytaVan.NTSLabel
        Me.lbBackAll = New SytaVan.NTSLabel
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFill.SuspendLayout()
        CType(Me.fmFiltri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmFiltri.SuspendLayout()
        CType(Me.edXx_testo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edXx_datada.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbXx_allegati.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edXx_dataa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnDocu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDocu.SuspendLayout()
        CType(Me.edXx_vers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edXx_num.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edXx_anno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edXx_serie.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnFiltriAllegato, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFiltriAllegato.SuspendLayout()
        CType(Me.edXx_nomefile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnArtClie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnArtClie.SuspendLayout()
        CType(Me.edXx_codart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edXx_clie.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'frmAuto
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        '
        'pnAll
        '
        Me.pnAll.AllowDrop = True
        Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAll.Appearance.Options.UseBackColor = True
        Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAll.Controls.Add(Me.pnFill)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(409, 275)
        Me.pnAll.TabIndex = 0
        Me.pnAll.Text = "NtsPanel1"
        '
        'pnFill
        '
        Me.pnFill.AllowDrop = True
        Me.pnFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFill.Appearance.Options.UseBackColor = True
        Me.pnFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.pnFill.Controls.Add(Me.fmFiltri)
        Me.pnFill.Controls.Add(Me.lbBackAll)
        Me.pnFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnFill.Location = New System.Drawing.Point(2, 2)
        Me.pnFill.Name = "pnFill"
        Me.pnFill.NTSActiveTrasparency = True
        Me.pnFill.Size = New System.Drawing.Size(405, 271)
        Me.pnFill.TabIndex = 2
        Me.pnFill.Text = "NtsPanel2"
        '
        'fmFiltri
        '
        Me.fmFiltri.AllowDrop = True
        Me.fmFiltri.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fmFiltri.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmFiltri.Appearance.Options.UseBackColor = True
        Me.fmFiltri.Controls.Add(Me.cmdDelComm)
        Me.fmFiltri.Controls.Add(Me.cmdDelCreato)
        Me.fmFiltri.Controls.Add(Me.edXx_testo)
        Me.fmFiltri.Controls.Add(Me.edXx_datada)
        Me.fmFiltri.Controls.Add(Me.cmdConferma)
        Me.fmFiltri.Controls.Add(Me.cbXx_allegati)
        Me.fmFiltri.Controls.Add(Me.cmdRimuovi)
        Me.fmFiltri.Controls.Add(Me.cmdEsci)
        Me.fmFiltri.Controls.Add(Me.cmdCreatoSeStesso)
        Me.fmFiltri.Controls.Add(Me.cmdSelezionaCreato)
        Me.fmFiltri.Controls.Add(Me.cmdCommSeStesso)
        Me.fmFiltri.Controls.Add(Me.ceCommentato)
        Me.fmFiltri.Controls.Add(Me.cmdCommenti)
        Me.fmFiltri.Controls.Add(Me.ceCreato)
        Me.fmFiltri.Controls.Add(Me.lbCommentatoDa)
        Me.fmFiltri.Controls.Add(Me.lbCreatoDa)
        Me.fmFiltri.Controls.Add(Me.lbDataCreazione)
        Me.fmFiltri.Controls.Add(Me.lbFiltro)
        Me.fmFiltri.Controls.Add(Me.edXx_dataa)
        Me.fmFiltri.Controls.Add(Me.lbAllegati)
        Me.fmFiltri.Controls.Add(Me.lbA)
        Me.fmFiltri.Controls.Add(Me.pnDocu)
        Me.fmFiltri.Controls.Add(Me.pnFiltriAllegato)
        Me.fmFiltri.Controls.Add(Me.pnArtClie)
        Me.fmFiltri.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmFiltri.Location = New System.Drawing.Point(3, 3)
        Me.fmFiltri.Name = "fmFiltri"
        Me.fmFiltri.Size = New System.Drawing.Size(399, 265)
        Me.fmFiltri.TabIndex = 6
        Me.fmFiltri.Text = "Cerca i post: "
        '
        'cmdDelComm
        '
        Me.cmdDelComm.Image = CType(resources.GetObject("cmdDelComm.Image"), System.Drawing.Image)
        Me.cmdDelComm.ImageText = ""
        Me.cmdDelComm.Location = New System.Drawing.Point(239, 91)
        Me.cmdDelComm.Name = "cmdDelComm"
        Me.cmdDelComm.NTSContextMenu = Nothing
        Me.cmdDelComm.Size = New System.Drawing.Size(35, 32)
        Me.cmdDelComm.TabIndex = 10
        Me.cmdDelComm.Visible = False
        '
        'cmdDelCreato
        '
        Me.cmdDelCreato.Image = CType(resources.GetObject("cmdDelCreato.Image"), System.Drawing.Image)
        Me.cmdDelCreato.ImageText = ""
        Me.cmdDelCreato.Location = New System.Drawing.Point(239, 53)
        Me.cmdDelCreato.Name = "cmdDelCreato"
        Me.cmdDelCreato.NTSContextMenu = Nothing
        Me.cmdDelCreato.Size = New System.Drawing.Size(35, 32)
        Me.cmdDelCreato.TabIndex = 9
        Me.cmdDelCreato.Visible = False
        '
        'edXx_testo
        '
        Me.edXx_testo.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_testo.Location = New System.Drawing.Point(121, 189)
        Me.edXx_testo.Name = "edXx_testo"
        Me.edXx_testo.NTSDbField = ""
        Me.edXx_testo.NTSForzaVisZoom = False
        Me.edXx_testo.NTSOldValue = ""
        Me.edXx_testo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_testo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_testo.Properties.AutoHeight = False
        Me.edXx_testo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_testo.Properties.MaxLength = 65536
        Me.edXx_testo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_testo.Size = New System.Drawing.Size(273, 24)
        Me.edXx_testo.TabIndex = 6
        Me.edXx_testo.TextStr = ""
        '
        'edXx_datada
        '
        Me.edXx_datada.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_datada.EditValue = "01/01/1900"
        Me.edXx_datada.Location = New System.Drawing.Point(121, 23)
        Me.edXx_datada.Name = "edXx_datada"
        Me.edXx_datada.NTSDbField = ""
        Me.edXx_datada.NTSForzaVisZoom = False
        Me.edXx_datada.NTSOldValue = ""
        Me.edXx_datada.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_datada.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_datada.Properties.AutoHeight = False
        Me.edXx_datada.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_datada.Properties.MaxLength = 65536
        Me.edXx_datada.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_datada.Size = New System.Drawing.Size(80, 24)
        Me.edXx_datada.TabIndex = 3
        Me.edXx_datada.TextData = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'cmdConferma
        '
        Me.cmdConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConferma.ImageText = ""
        Me.cmdConferma.Location = New System.Drawing.Point(319, 219)
        Me.cmdConferma.Name = "cmdConferma"
        Me.cmdConferma.NTSContextMenu = Nothing
        Me.cmdConferma.Size = New System.Drawing.Size(75, 40)
        Me.cmdConferma.TabIndex = 0
        Me.cmdConferma.Text = "Applica filtri"
        '
        'cbXx_allegati
        '
        Me.cbXx_allegati.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbXx_allegati.DataSource = Nothing
        Me.cbXx_allegati.DisplayMember = ""
        Me.cbXx_allegati.Location = New System.Drawing.Point(121, 129)
        Me.cbXx_allegati.Name = "cbXx_allegati"
        Me.cbXx_allegati.NTSDbField = ""
        Me.cbXx_allegati.Properties.AutoHeight = False
        Me.cbXx_allegati.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbXx_allegati.Properties.DropDownRows = 30
        Me.cbXx_allegati.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbXx_allegati.SelectedValue = ""
        Me.cbXx_allegati.Size = New System.Drawing.Size(273, 24)
        Me.cbXx_allegati.TabIndex = 5
        Me.cbXx_allegati.ValueMember = ""
        '
        'cmdRimuovi
        '
        Me.cmdRimuovi.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdRimuovi.ImageText = ""
        Me.cmdRimuovi.Location = New System.Drawing.Point(162, 220)
        Me.cmdRimuovi.Name = "cmdRimuovi"
        Me.cmdRimuovi.NTSContextMenu = Nothing
        Me.cmdRimuovi.Size = New System.Drawing.Size(75, 40)
        Me.cmdRimuovi.TabIndex = 0
        Me.cmdRimuovi.Text = "Rimuovi filtri"
        '
        'cmdEsci
        '
        Me.cmdEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEsci.ImageText = ""
        Me.cmdEsci.Location = New System.Drawing.Point(4, 219)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.NTSContextMenu = Nothing
        Me.cmdEsci.Size = New System.Drawing.Size(75, 40)
        Me.cmdEsci.TabIndex = 0
        Me.cmdEsci.Text = "Esci"
        '
        'cmdCreatoSeStesso
        '
        Me.cmdCreatoSeStesso.ImageText = ""
        Me.cmdCreatoSeStesso.Location = New System.Drawing.Point(336, 53)
        Me.cmdCreatoSeStesso.Name = "cmdCreatoSeStesso"
        Me.cmdCreatoSeStesso.NTSContextMenu = Nothing
        Me.cmdCreatoSeStesso.Size = New System.Drawing.Size(60, 32)
        Me.cmdCreatoSeStesso.TabIndex = 0
        Me.cmdCreatoSeStesso.Text = "Se stesso"
        '
        'cmdSelezionaCreato
        '
        Me.cmdSelezionaCreato.ImageText = ""
        Me.cmdSelezionaCreato.Location = New System.Drawing.Point(274, 53)
        Me.cmdSelezionaCreato.Name = "cmdSelezionaCreato"
        Me.cmdSelezionaCreato.NTSContextMenu = Nothing
        Me.cmdSelezionaCreato.Size = New System.Drawing.Size(62, 32)
        Me.cmdSelezionaCreato.TabIndex = 0
        Me.cmdSelezionaCreato.Text = "Seleziona"
        '
        'cmdCommSeStesso
        '
        Me.cmdCommSeStesso.ImageText = ""
        Me.cmdCommSeStesso.Location = New System.Drawing.Point(336, 91)
        Me.cmdCommSeStesso.Name = "cmdCommSeStesso"
        Me.cmdCommSeStesso.NTSContextMenu = Nothing
        Me.cmdCommSeStesso.Size = New System.Drawing.Size(60, 32)
        Me.cmdCommSeStesso.TabIndex = 0
        Me.cmdCommSeStesso.Text = "Se stesso"
        '
        'ceCommentato
        '
        Me.ceCommentato.AllowDrop = True
        Me.ceCommentato.Location = New System.Drawing.Point(86, 91)
        Me.ceCommentato.Name = "ceCommentato"
        Me.ceCommentato.NtsBar1 = Nothing
        Me.ceCommentato.NtsBarManager1 = Nothing
        Me.ceCommentato.NTSMenu = Nothing
        Me.ceCommentato.Size = New System.Drawing.Size(151, 32)
        Me.ceCommentato.strNomeCampo = ""
        Me.ceCommentato.TabIndex = 4
        Me.ceCommentato.tlbAggiungiALista = Nothing
        Me.ceCommentato.tlbApriScheda = Nothing
        Me.ceCommentato.tlbCancella = Nothing
        Me.ceCommentato.tlbCercaPost = Nothing
        Me.ceCommentato.tlbCreaRelazione = Nothing
        Me.ceCommentato.tlbDitta1 = Nothing
        Me.ceCommentato.tlbDitta10 = Nothing
        Me.ceCommentato.tlbDitta2 = Nothing
        Me.ceCommentato.tlbDitta3 = Nothing
        Me.ceCommentato.tlbDitta4 = Nothing
        Me.ceCommentato.tlbDitta5 = Nothing
        Me.ceCommentato.tlbDitta6 = Nothing
        Me.ceCommentato.tlbDitta7 = Nothing
        Me.ceCommentato.tlbDitta8 = Nothing
        Me.ceCommentato.tlbDitta9 = Nothing
        Me.ceCommentato.tlbEscludiDitta = Nothing
        Me.ceCommentato.tlbLista1 = Nothing
        Me.ceCommentato.tlbLista10 = Nothing
        Me.ceCommentato.tlbLista11 = Nothing
        Me.ceCommentato.tlbLista12 = Nothing
        Me.ceCommentato.tlbLista13 = Nothing
        Me.ceCommentato.tlbLista14 = Nothing
        Me.ceCommentato.tlbLista15 = Nothing
        Me.ceCommentato.tlbLista16 = Nothing
        Me.ceCommentato.tlbLista17 = Nothing
        Me.ceCommentato.tlbLista18 = Nothing
        Me.ceCommentato.tlbLista19 = Nothing
        Me.ceCommentato.tlbLista2 = Nothing
        Me.ceCommentato.tlbLista20 = Nothing
        Me.ceCommentato.tlbLista3 = Nothing
        Me.ceCommentato.tlbLista4 = Nothing
        Me.ceCommentato.tlbLista5 = Nothing
        Me.ceCommentato.tlbLista6 = Nothing
        Me.ceCommentato.tlbLista7 = Nothing
        Me.ceCommentato.tlbLista8 = Nothing
        Me.ceCommentato.tlbLista9 = Nothing
        Me.ceCommentato.tlbNotifiche = Nothing
        Me.ceCommentato.tlbNuovaOff = Nothing
        Me.ceCommentato.tlbNuovo = Nothing
        Me.ceCommentato.tlbNuovoAppunt = Nothing
        Me.ceCommentato.tlbNuovoDoc = Nothing
        Me.ceCommentato.tlbNuovoOrdine = Nothing
        Me.ceCommentato.tlbNuovoPost = Nothing
        Me.ceCommentato.tlbRelaz = Nothing
        Me.ceCommentato.tlbRimuovi = Nothing
        Me.ceCommentato.Visible = False
        '
        'cmdCommenti
        '
        Me.cmdCommenti.ImageText = ""
        Me.cmdCommenti.Location = New System.Drawing.Point(274, 91)
        Me.cmdCommenti.Name = "cmdCommenti"
        Me.cmdCommenti.NTSContextMenu = Nothing
        Me.cmdCommenti.Size = New System.Drawing.Size(62, 32)
        Me.cmdCommenti.TabIndex = 0
        Me.cmdCommenti.Text = "Seleziona"
        '
        'ceCreato
        '
        Me.ceCreato.AllowDrop = True
        Me.ceCreato.Location = New System.Drawing.Point(86, 53)
        Me.ceCreato.Name = "ceCreato"
        Me.ceCreato.NtsBar1 = Nothing
        Me.ceCreato.NtsBarManager1 = Nothing
        Me.ceCreato.NTSMenu = Nothing
        Me.ceCreato.Size = New System.Drawing.Size(151, 32)
        Me.ceCreato.strNomeCampo = ""
        Me.ceCreato.TabIndex = 4
        Me.ceCreato.tlbAggiungiALista = Nothing
        Me.ceCreato.tlbApriScheda = Nothing
        Me.ceCreato.tlbCancella = Nothing
        Me.ceCreato.tlbCercaPost = Nothing
        Me.ceCreato.tlbCreaRelazione = Nothing
        Me.ceCreato.tlbDitta1 = Nothing
        Me.ceCreato.tlbDitta10 = Nothing
        Me.ceCreato.tlbDitta2 = Nothing
        Me.ceCreato.tlbDitta3 = Nothing
        Me.ceCreato.tlbDitta4 = Nothing
        Me.ceCreato.tlbDitta5 = Nothing
        Me.ceCreato.tlbDitta6 = Nothing
        Me.ceCreato.tlbDitta7 = Nothing
        Me.ceCreato.tlbDitta8 = Nothing
        Me.ceCreato.tlbDitta9 = Nothing
        Me.ceCreato.tlbEscludiDitta = Nothing
        Me.ceCreato.tlbLista1 = Nothing
        Me.ceCreato.tlbLista10 = Nothing
        Me.ceCreato.tlbLista11 = Nothing
        Me.ceCreato.tlbLista12 = Nothing
        Me.ceCreato.tlbLista13 = Nothing
        Me.ceCreato.tlbLista14 = Nothing
        Me.ceCreato.tlbLista15 = Nothing
        Me.ceCreato.tlbLista16 = Nothing
        Me.ceCreato.tlbLista17 = Nothing
        Me.ceCreato.tlbLista18 = Nothing
        Me.ceCreato.tlbLista19 = Nothing
        Me.ceCreato.tlbLista2 = Nothing
        Me.ceCreato.tlbLista20 = Nothing
        Me.ceCreato.tlbLista3 = Nothing
        Me.ceCreato.tlbLista4 = Nothing
        Me.ceCreato.tlbLista5 = Nothing
        Me.ceCreato.tlbLista6 = Nothing
        Me.ceCreato.tlbLista7 = Nothing
        Me.ceCreato.tlbLista8 = Nothing
        Me.ceCreato.tlbLista9 = Nothing
        Me.ceCreato.tlbNotifiche = Nothing
        Me.ceCreato.tlbNuovaOff = Nothing
        Me.ceCreato.tlbNuovo = Nothing
        Me.ceCreato.tlbNuovoAppunt = Nothing
        Me.ceCreato.tlbNuovoDoc = Nothing
        Me.ceCreato.tlbNuovoOrdine = Nothing
        Me.ceCreato.tlbNuovoPost = Nothing
        Me.ceCreato.tlbRelaz = Nothing
        Me.ceCreato.tlbRimuovi = Nothing
        Me.ceCreato.Visible = False
        '
        'lbCommentatoDa
        '
        Me.lbCommentatoDa.AutoSize = True
        Me.lbCommentatoDa.BackColor = System.Drawing.Color.Transparent
        Me.lbCommentatoDa.Location = New System.Drawing.Point(4, 101)
        Me.lbCommentatoDa.Name = "lbCommentatoDa"
        Me.lbCommentatoDa.NTSDbField = ""
        Me.lbCommentatoDa.Size = New System.Drawing.Size(83, 13)
        Me.lbCommentatoDa.TabIndex = 2
        Me.lbCommentatoDa.Text = "Commentato da"
        Me.lbCommentatoDa.Tooltip = ""
        Me.lbCommentatoDa.UseMnemonic = False
        '
        'lbCreatoDa
        '
        Me.lbCreatoDa.AutoSize = True
        Me.lbCreatoDa.BackColor = System.Drawing.Color.Transparent
        Me.lbCreatoDa.Location = New System.Drawing.Point(4, 62)
        Me.lbCreatoDa.Name = "lbCreatoDa"
        Me.lbCreatoDa.NTSDbField = ""
        Me.lbCreatoDa.Size = New System.Drawing.Size(51, 13)
        Me.lbCreatoDa.TabIndex = 2
        Me.lbCreatoDa.Text = "Creati da"
        Me.lbCreatoDa.Tooltip = ""
        Me.lbCreatoDa.UseMnemonic = False
        '
        'lbDataCreazione
        '
        Me.lbDataCreazione.AutoSize = True
        Me.lbDataCreazione.BackColor = System.Drawing.Color.Transparent
        Me.lbDataCreazione.Location = New System.Drawing.Point(4, 28)
        Me.lbDataCreazione.Name = "lbDataCreazione"
        Me.lbDataCreazione.NTSDbField = ""
        Me.lbDataCreazione.Size = New System.Drawing.Size(53, 13)
        Me.lbDataCreazione.TabIndex = 2
        Me.lbDataCreazione.Text = "Creati dal"
        Me.lbDataCreazione.Tooltip = ""
        Me.lbDataCreazione.UseMnemonic = False
        '
        'lbFiltro
        '
        Me.lbFiltro.AutoSize = True
        Me.lbFiltro.BackColor = System.Drawing.Color.Transparent
        Me.lbFiltro.Location = New System.Drawing.Point(4, 194)
        Me.lbFiltro.Name = "lbFiltro"
        Me.lbFiltro.NTSDbField = ""
        Me.lbFiltro.Size = New System.Drawing.Size(85, 13)
        Me.lbFiltro.TabIndex = 2
        Me.lbFiltro.Text = "Il testo contiene"
        Me.lbFiltro.Tooltip = ""
        Me.lbFiltro.UseMnemonic = False
        '
        'edXx_dataa
        '
        Me.edXx_dataa.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_dataa.EditValue = "31/12/2099"
        Me.edXx_dataa.Location = New System.Drawing.Point(246, 23)
        Me.edXx_dataa.Name = "edXx_dataa"
        Me.edXx_dataa.NTSDbField = ""
        Me.edXx_dataa.NTSForzaVisZoom = False
        Me.edXx_dataa.NTSOldValue = ""
        Me.edXx_dataa.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_dataa.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_dataa.Properties.AutoHeight = False
        Me.edXx_dataa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_dataa.Properties.MaxLength = 65536
        Me.edXx_dataa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_dataa.Size = New System.Drawing.Size(80, 24)
        Me.edXx_dataa.TabIndex = 3
        Me.edXx_dataa.TextData = New Date(2099, 12, 31, 0, 0, 0, 0)
        '
        'lbAllegati
        '
        Me.lbAllegati.AutoSize = True
        Me.lbAllegati.BackColor = System.Drawing.Color.Transparent
        Me.lbAllegati.Location = New System.Drawing.Point(4, 134)
        Me.lbAllegati.Name = "lbAllegati"
        Me.lbAllegati.NTSDbField = ""
        Me.lbAllegati.Size = New System.Drawing.Size(78, 13)
        Me.lbAllegati.TabIndex = 2
        Me.lbAllegati.Text = "Con in allegato"
        Me.lbAllegati.Tooltip = ""
        Me.lbAllegati.UseMnemonic = False
        '
        'lbA
        '
        Me.lbA.AutoSize = True
        Me.lbA.BackColor = System.Drawing.Color.Transparent
        Me.lbA.Location = New System.Drawing.Point(227, 28)
        Me.lbA.Name = "lbA"
        Me.lbA.NTSDbField = ""
        Me.lbA.Size = New System.Drawing.Size(13, 13)
        Me.lbA.TabIndex = 2
        Me.lbA.Text = "a"
        Me.lbA.Tooltip = ""
        Me.lbA.UseMnemonic = False
        '
        'pnDocu
        '
        Me.pnDocu.AllowDrop = True
        Me.pnDocu.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnDocu.Appearance.Options.UseBackColor = True
        Me.pnDocu.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.pnDocu.Controls.Add(Me.edXx_vers)
        Me.pnDocu.Controls.Add(Me.edXx_num)
        Me.pnDocu.Controls.Add(Me.edXx_anno)
        Me.pnDocu.Controls.Add(Me.lbVersione)
        Me.pnDocu.Controls.Add(Me.lbNum)
        Me.pnDocu.Controls.Add(Me.lbSerie)
        Me.pnDocu.Controls.Add(Me.edXx_serie)
        Me.pnDocu.Controls.Add(Me.lbAnno)
        Me.pnDocu.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnDocu.Location = New System.Drawing.Point(0, 153)
        Me.pnDocu.Name = "pnDocu"
        Me.pnDocu.NTSActiveTrasparency = True
        Me.pnDocu.Size = New System.Drawing.Size(399, 31)
        Me.pnDocu.TabIndex = 8
        Me.pnDocu.Text = "NtsPanel1"
        Me.pnDocu.Visible = False
        '
        'edXx_vers
        '
        Me.edXx_vers.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_vers.EditValue = "0"
        Me.edXx_vers.Location = New System.Drawing.Point(305, 6)
        Me.edXx_vers.Name = "edXx_vers"
        Me.edXx_vers.NTSDbField = ""
        Me.edXx_vers.NTSFormat = "0"
        Me.edXx_vers.NTSForzaVisZoom = False
        Me.edXx_vers.NTSOldValue = ""
        Me.edXx_vers.Properties.Appearance.Options.UseTextOptions = True
        Me.edXx_vers.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edXx_vers.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_vers.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_vers.Properties.AutoHeight = False
        Me.edXx_vers.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_vers.Properties.MaxLength = 65536
        Me.edXx_vers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_vers.Size = New System.Drawing.Size(39, 24)
        Me.edXx_vers.TabIndex = 8
        Me.edXx_vers.TextDec = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edXx_vers.TextInt = 0
        '
        'edXx_num
        '
        Me.edXx_num.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_num.EditValue = "0"
        Me.edXx_num.Location = New System.Drawing.Point(206, 6)
        Me.edXx_num.Name = "edXx_num"
        Me.edXx_num.NTSDbField = ""
        Me.edXx_num.NTSFormat = "0"
        Me.edXx_num.NTSForzaVisZoom = False
        Me.edXx_num.NTSOldValue = ""
        Me.edXx_num.Properties.Appearance.Options.UseTextOptions = True
        Me.edXx_num.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edXx_num.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_num.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_num.Properties.AutoHeight = False
        Me.edXx_num.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_num.Properties.MaxLength = 65536
        Me.edXx_num.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_num.Size = New System.Drawing.Size(60, 24)
        Me.edXx_num.TabIndex = 8
        Me.edXx_num.TextDec = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edXx_num.TextInt = 0
        '
        'edXx_anno
        '
        Me.edXx_anno.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_anno.EditValue = "1900"
        Me.edXx_anno.Location = New System.Drawing.Point(39, 6)
        Me.edXx_anno.Name = "edXx_anno"
        Me.edXx_anno.NTSDbField = ""
        Me.edXx_anno.NTSFormat = "0"
        Me.edXx_anno.NTSForzaVisZoom = False
        Me.edXx_anno.NTSOldValue = "1900"
        Me.edXx_anno.Properties.Appearance.Options.UseTextOptions = True
        Me.edXx_anno.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edXx_anno.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_anno.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_anno.Properties.AutoHeight = False
        Me.edXx_anno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_anno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_anno.Size = New System.Drawing.Size(40, 24)
        Me.edXx_anno.TabIndex = 8
        Me.edXx_anno.TextDec = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.edXx_anno.TextInt = 1900
        '
        'lbVersione
        '
        Me.lbVersione.AutoSize = True
        Me.lbVersione.BackColor = System.Drawing.Color.Transparent
        Me.lbVersione.Location = New System.Drawing.Point(272, 11)
        Me.lbVersione.Name = "lbVersione"
        Me.lbVersione.NTSDbField = ""
        Me.lbVersione.Size = New System.Drawing.Size(32, 13)
        Me.lbVersione.TabIndex = 7
        Me.lbVersione.Text = "Vers."
        Me.lbVersione.Tooltip = ""
        Me.lbVersione.UseMnemonic = False
        '
        'lbNum
        '
        Me.lbNum.AutoSize = True
        Me.lbNum.BackColor = System.Drawing.Color.Transparent
        Me.lbNum.Location = New System.Drawing.Point(173, 11)
        Me.lbNum.Name = "lbNum"
        Me.lbNum.NTSDbField = ""
        Me.lbNum.Size = New System.Drawing.Size(32, 13)
        Me.lbNum.TabIndex = 7
        Me.lbNum.Text = "Num."
        Me.lbNum.Tooltip = ""
        Me.lbNum.UseMnemonic = False
        '
        'lbSerie
        '
        Me.lbSerie.AutoSize = True
        Me.lbSerie.BackColor = System.Drawing.Color.Transparent
        Me.lbSerie.Location = New System.Drawing.Point(87, 11)
        Me.lbSerie.Name = "lbSerie"
        Me.lbSerie.NTSDbField = ""
        Me.lbSerie.Size = New System.Drawing.Size(31, 13)
        Me.lbSerie.TabIndex = 7
        Me.lbSerie.Text = "Serie"
        Me.lbSerie.Tooltip = ""
        Me.lbSerie.UseMnemonic = False
        '
        'edXx_serie
        '
        Me.edXx_serie.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_serie.EditValue = " "
        Me.edXx_serie.Location = New System.Drawing.Point(121, 6)
        Me.edXx_serie.Name = "edXx_serie"
        Me.edXx_serie.NTSDbField = ""
        Me.edXx_serie.NTSForzaVisZoom = False
        Me.edXx_serie.NTSOldValue = " "
        Me.edXx_serie.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_serie.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_serie.Properties.AutoHeight = False
        Me.edXx_serie.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_serie.Properties.MaxLength = 65536
        Me.edXx_serie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_serie.Size = New System.Drawing.Size(45, 24)
        Me.edXx_serie.TabIndex = 6
        Me.edXx_serie.TextStr = " "
        '
        'lbAnno
        '
        Me.lbAnno.AutoSize = True
        Me.lbAnno.BackColor = System.Drawing.Color.Transparent
        Me.lbAnno.Location = New System.Drawing.Point(4, 11)
        Me.lbAnno.Name = "lbAnno"
        Me.lbAnno.NTSDbField = ""
        Me.lbAnno.Size = New System.Drawing.Size(32, 13)
        Me.lbAnno.TabIndex = 2
        Me.lbAnno.Text = "Anno"
        Me.lbAnno.Tooltip = ""
        Me.lbAnno.UseMnemonic = False
        '
        'pnFiltriAllegato
        '
        Me.pnFiltriAllegato.AllowDrop = True
        Me.pnFiltriAllegato.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFiltriAllegato.Appearance.Options.UseBackColor = True
        Me.pnFiltriAllegato.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.pnFiltriAllegato.Controls.Add(Me.edXx_nomefile)
        Me.pnFiltriAllegato.Controls.Add(Me.lbText)
        Me.pnFiltriAllegato.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFiltriAllegato.Location = New System.Drawing.Point(0, 153)
        Me.pnFiltriAllegato.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnFiltriAllegato.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnFiltriAllegato.Name = "pnFiltriAllegato"
        Me.pnFiltriAllegato.NTSActiveTrasparency = True
        Me.pnFiltriAllegato.Size = New System.Drawing.Size(399, 31)
        Me.pnFiltriAllegato.TabIndex = 7
        Me.pnFiltriAllegato.Text = "NtsPanel1"
        Me.pnFiltriAllegato.Visible = False
        '
        'edXx_nomefile
        '
        Me.edXx_nomefile.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_nomefile.Location = New System.Drawing.Point(115, 6)
        Me.edXx_nomefile.Name = "edXx_nomefile"
        Me.edXx_nomefile.NTSDbField = ""
        Me.edXx_nomefile.NTSForzaVisZoom = False
        Me.edXx_nomefile.NTSOldValue = ""
        Me.edXx_nomefile.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_nomefile.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_nomefile.Properties.AutoHeight = False
        Me.edXx_nomefile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_nomefile.Properties.MaxLength = 65536
        Me.edXx_nomefile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_nomefile.Size = New System.Drawing.Size(279, 24)
        Me.edXx_nomefile.TabIndex = 6
        Me.edXx_nomefile.TextStr = ""
        '
        'lbText
        '
        Me.lbText.AutoSize = True
        Me.lbText.BackColor = System.Drawing.Color.Transparent
        Me.lbText.Location = New System.Drawing.Point(4, 11)
        Me.lbText.Name = "lbText"
        Me.lbText.NTSDbField = ""
        Me.lbText.Size = New System.Drawing.Size(85, 13)
        Me.lbText.TabIndex = 2
        Me.lbText.Text = "Il testo contiene"
        Me.lbText.Tooltip = ""
        Me.lbText.UseMnemonic = False
        '
        'pnArtClie
        '
        Me.pnArtClie.AllowDrop = True
        Me.pnArtClie.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnArtClie.Appearance.Options.UseBackColor = True
        Me.pnArtClie.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.pnArtClie.Controls.Add(Me.edXx_codart)
        Me.pnArtClie.Controls.Add(Me.lbDesArtClie)
        Me.pnArtClie.Controls.Add(Me.edXx_clie)
        Me.pnArtClie.Controls.Add(Me.lbClieArt)
        Me.pnArtClie.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnArtClie.Location = New System.Drawing.Point(0, 153)
        Me.pnArtClie.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnArtClie.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnArtClie.Name = "pnArtClie"
        Me.pnArtClie.NTSActiveTrasparency = True
        Me.pnArtClie.Size = New System.Drawing.Size(399, 31)
        Me.pnArtClie.TabIndex = 8
        Me.pnArtClie.Text = "NtsPanel1"
        Me.pnArtClie.Visible = False
        '
        'edXx_codart
        '
        Me.edXx_codart.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_codart.Location = New System.Drawing.Point(115, 6)
        Me.edXx_codart.Name = "edXx_codart"
        Me.edXx_codart.NTSDbField = ""
        Me.edXx_codart.NTSForzaVisZoom = False
        Me.edXx_codart.NTSOldValue = ""
        Me.edXx_codart.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_codart.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_codart.Properties.AutoHeight = False
        Me.edXx_codart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_codart.Properties.MaxLength = 65536
        Me.edXx_codart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_codart.Size = New System.Drawing.Size(84, 24)
        Me.edXx_codart.TabIndex = 5
        Me.edXx_codart.TextStr = ""
        '
        'lbDesArtClie
        '
        Me.lbDesArtClie.BackColor = System.Drawing.Color.Transparent
        Me.lbDesArtClie.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDesArtClie.Location = New System.Drawing.Point(202, 6)
        Me.lbDesArtClie.Name = "lbDesArtClie"
        Me.lbDesArtClie.NTSDbField = ""
        Me.lbDesArtClie.Size = New System.Drawing.Size(192, 24)
        Me.lbDesArtClie.TabIndex = 4
        Me.lbDesArtClie.Tooltip = ""
        Me.lbDesArtClie.UseMnemonic = False
        '
        'edXx_clie
        '
        Me.edXx_clie.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_clie.EditValue = "0"
        Me.edXx_clie.Location = New System.Drawing.Point(115, 6)
        Me.edXx_clie.Name = "edXx_clie"
        Me.edXx_clie.NTSDbField = ""
        Me.edXx_clie.NTSFormat = "0"
        Me.edXx_clie.NTSForzaVisZoom = False
        Me.edXx_clie.NTSOldValue = "0"
        Me.edXx_clie.Properties.Appearance.Options.UseTextOptions = True
        Me.edXx_clie.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edXx_clie.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_clie.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_clie.Properties.AutoHeight = False
        Me.edXx_clie.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_clie.Properties.MaxLength = 65536
        Me.edXx_clie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_clie.Size = New System.Drawing.Size(84, 24)
        Me.edXx_clie.TabIndex = 3
        Me.edXx_clie.TextDec = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edXx_clie.TextInt = 0
        '
        'lbClieArt
        '
        Me.lbClieArt.AutoSize = True
        Me.lbClieArt.BackColor = System.Drawing.Color.Transparent
        Me.lbClieArt.Location = New System.Drawing.Point(4, 11)
        Me.lbClieArt.Name = "lbClieArt"
        Me.lbClieArt.NTSDbField = ""
        Me.lbClieArt.Size = New System.Drawing.Size(43, 13)
        Me.lbClieArt.TabIndex = 2
        Me.lbClieArt.Text = "Clie\Art"
        Me.lbClieArt.Tooltip = ""
        Me.lbClieArt.UseMnemonic = False
        '
        'lbBackAll
        '
        Me.lbBackAll.BackColor = System.Drawing.Color.Transparent
        Me.lbBackAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackAll.Location = New System.Drawing.Point(0, 0)
        Me.lbBackAll.Name = "lbBackAll"
        Me.lbBackAll.NTSDbField = ""
        Me.lbBackAll.Size = New System.Drawing.Size(405, 271)
        Me.lbBackAll.TabIndex = 1
        Me.lbBackAll.Tooltip = ""
        Me.lbBackAll.UseMnemonic = False
        '
        'FRMXXFILT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(409, 275)
        Me.Controls.Add(Me.pnAll)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMXXFILT"
        Me.Text = "FILTRA I POST"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFill.ResumeLayout(False)
        CType(Me.fmFiltri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmFiltri.ResumeLayout(False)
        Me.fmFiltri.PerformLayout()
        CType(Me.edXx_testo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edXx_datada.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbXx_allegati.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edXx_dataa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnDocu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDocu.ResumeLayout(False)
        Me.pnDocu.PerformLayout()
        CType(Me.edXx_vers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edXx_num.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edXx_anno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edXx_serie.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnFiltriAllegato, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFiltriAllegato.ResumeLayout(False)
        Me.pnFiltriAllegato.PerformLayout()
        CType(Me.edXx_nomefile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnArtClie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnArtClie.ResumeLayout(False)
        Me.pnArtClie.PerformLayout()
        CType(Me.edXx_codart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edXx_clie.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
