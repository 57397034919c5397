<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStuetzweitenform
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.picboxDiagrammM = New System.Windows.Forms.PictureBox()
        Me.btnBerechnen = New System.Windows.Forms.Button()
        Me.cbRefWagenListe = New System.Windows.Forms.ComboBox()
        Me.ReferenzwagenlisteBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.bwRechner = New System.ComponentModel.BackgroundWorker()
        Me.tbStuetzweite = New System.Windows.Forms.TextBox()
        Me.stw = New System.Windows.Forms.Label()
        Me.lbWagen = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.slbBerechnung = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pbarBerechnung = New System.Windows.Forms.ToolStripProgressBar()
        Me.btnCancelCalc = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tbInfo = New System.Windows.Forms.TextBox()
        Me.dgvWerteM = New System.Windows.Forms.DataGridView()
        Me.Offset = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbVon = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbBis = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbSchritt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnBereich = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.picboxDiagrammQ = New System.Windows.Forms.PictureBox()
        Me.lbAnzahlSchritte = New System.Windows.Forms.Label()
        Me.tbAnzahlSchritte = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvWerteQ = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.picboxDiagrammM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferenzwagenlisteBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvWerteM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picboxDiagrammQ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvWerteQ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picboxDiagrammM
        '
        Me.picboxDiagrammM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picboxDiagrammM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picboxDiagrammM.Location = New System.Drawing.Point(3, 3)
        Me.picboxDiagrammM.Name = "picboxDiagrammM"
        Me.picboxDiagrammM.Size = New System.Drawing.Size(374, 181)
        Me.picboxDiagrammM.TabIndex = 0
        Me.picboxDiagrammM.TabStop = False
        '
        'btnBerechnen
        '
        Me.btnBerechnen.Location = New System.Drawing.Point(488, 14)
        Me.btnBerechnen.Name = "btnBerechnen"
        Me.btnBerechnen.Size = New System.Drawing.Size(108, 23)
        Me.btnBerechnen.TabIndex = 1
        Me.btnBerechnen.Text = "Rechnen"
        Me.btnBerechnen.UseVisualStyleBackColor = True
        '
        'cbRefWagenListe
        '
        Me.cbRefWagenListe.FormattingEnabled = True
        Me.cbRefWagenListe.Items.AddRange(New Object() {"Aktueller Güterwagen", "Aktueller Zug", "A", "B1", "B2", "C2", "C3", "C4", "D2", "D3", "D4", "D4xL", "E4", "E5"})
        Me.cbRefWagenListe.Location = New System.Drawing.Point(195, 15)
        Me.cbRefWagenListe.MaxDropDownItems = 12
        Me.cbRefWagenListe.Name = "cbRefWagenListe"
        Me.cbRefWagenListe.Size = New System.Drawing.Size(211, 21)
        Me.cbRefWagenListe.TabIndex = 41
        '
        'ReferenzwagenlisteBindingSource
        '
        Me.ReferenzwagenlisteBindingSource.DataMember = "Referenzwagenliste"
        '
        'bwRechner
        '
        Me.bwRechner.WorkerReportsProgress = True
        Me.bwRechner.WorkerSupportsCancellation = True
        '
        'tbStuetzweite
        '
        Me.tbStuetzweite.Location = New System.Drawing.Point(75, 15)
        Me.tbStuetzweite.Name = "tbStuetzweite"
        Me.tbStuetzweite.Size = New System.Drawing.Size(61, 20)
        Me.tbStuetzweite.TabIndex = 42
        '
        'stw
        '
        Me.stw.AutoSize = True
        Me.stw.Location = New System.Drawing.Point(13, 19)
        Me.stw.Name = "stw"
        Me.stw.Size = New System.Drawing.Size(56, 13)
        Me.stw.TabIndex = 43
        Me.stw.Text = "Stützweite"
        '
        'lbWagen
        '
        Me.lbWagen.AutoSize = True
        Me.lbWagen.Location = New System.Drawing.Point(147, 19)
        Me.lbWagen.Name = "lbWagen"
        Me.lbWagen.Size = New System.Drawing.Size(42, 13)
        Me.lbWagen.TabIndex = 44
        Me.lbWagen.Text = "Wagen"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slbBerechnung, Me.pbarBerechnung, Me.btnCancelCalc})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 485)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(607, 23)
        Me.StatusStrip1.TabIndex = 45
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'slbBerechnung
        '
        Me.slbBerechnung.AutoSize = False
        Me.slbBerechnung.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.slbBerechnung.Name = "slbBerechnung"
        Me.slbBerechnung.Size = New System.Drawing.Size(300, 17)
        Me.slbBerechnung.Text = "Keine Berechnung gestartet"
        Me.slbBerechnung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbarBerechnung
        '
        Me.pbarBerechnung.Name = "pbarBerechnung"
        Me.pbarBerechnung.Size = New System.Drawing.Size(120, 17)
        '
        'btnCancelCalc
        '
        Me.btnCancelCalc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCancelCalc.Enabled = False
        Me.btnCancelCalc.Image = My.Resources.Resources.Critical
        Me.btnCancelCalc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelCalc.Margin = New System.Windows.Forms.Padding(2, 3, 2, 2)
        Me.btnCancelCalc.Name = "btnCancelCalc"
        Me.btnCancelCalc.Size = New System.Drawing.Size(16, 18)
        Me.btnCancelCalc.Text = "Berechnung abbrechen"
        Me.btnCancelCalc.ToolTipText = "Berechnung abbrechne"
        '
        'tbInfo
        '
        Me.tbInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbInfo.Location = New System.Drawing.Point(12, 69)
        Me.tbInfo.Name = "tbInfo"
        Me.tbInfo.ReadOnly = True
        Me.tbInfo.Size = New System.Drawing.Size(583, 20)
        Me.tbInfo.TabIndex = 47
        '
        'dgvWerteM
        '
        Me.dgvWerteM.AllowUserToAddRows = False
        Me.dgvWerteM.AllowUserToDeleteRows = False
        Me.dgvWerteM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvWerteM.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvWerteM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWerteM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Offset, Me.MaxM})
        Me.dgvWerteM.Location = New System.Drawing.Point(3, 3)
        Me.dgvWerteM.Name = "dgvWerteM"
        Me.dgvWerteM.ReadOnly = True
        Me.dgvWerteM.RowHeadersVisible = False
        Me.dgvWerteM.Size = New System.Drawing.Size(190, 181)
        Me.dgvWerteM.TabIndex = 48
        '
        'Offset
        '
        Me.Offset.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Offset.DataPropertyName = "Offset"
        Me.Offset.FillWeight = 67.41573!
        Me.Offset.HeaderText = "Lastabstand"
        Me.Offset.Name = "Offset"
        Me.Offset.ReadOnly = True
        Me.Offset.Width = 70
        '
        'MaxM
        '
        Me.MaxM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MaxM.DataPropertyName = "MaxM"
        Me.MaxM.FillWeight = 122.8862!
        Me.MaxM.HeaderText = "Max M"
        Me.MaxM.Name = "MaxM"
        Me.MaxM.ReadOnly = True
        '
        'tbVon
        '
        Me.tbVon.Location = New System.Drawing.Point(45, 43)
        Me.tbVon.Name = "tbVon"
        Me.tbVon.Size = New System.Drawing.Size(52, 20)
        Me.tbVon.TabIndex = 49
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Von"
        '
        'tbBis
        '
        Me.tbBis.Location = New System.Drawing.Point(138, 43)
        Me.tbBis.Name = "tbBis"
        Me.tbBis.Size = New System.Drawing.Size(51, 20)
        Me.tbBis.TabIndex = 51
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(111, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Bis"
        '
        'tbSchritt
        '
        Me.tbSchritt.Location = New System.Drawing.Point(273, 43)
        Me.tbSchritt.Name = "tbSchritt"
        Me.tbSchritt.Size = New System.Drawing.Size(61, 20)
        Me.tbSchritt.TabIndex = 53
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(205, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Schrittweite"
        '
        'btnBereich
        '
        Me.btnBereich.Location = New System.Drawing.Point(488, 42)
        Me.btnBereich.Name = "btnBereich"
        Me.btnBereich.Size = New System.Drawing.Size(108, 23)
        Me.btnBereich.TabIndex = 1
        Me.btnBereich.Text = "Bereich rechnen"
        Me.btnBereich.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.picboxDiagrammM, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picboxDiagrammQ, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 100)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(380, 375)
        Me.TableLayoutPanel1.TabIndex = 54
        '
        'picboxDiagrammQ
        '
        Me.picboxDiagrammQ.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picboxDiagrammQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picboxDiagrammQ.Location = New System.Drawing.Point(3, 190)
        Me.picboxDiagrammQ.Name = "picboxDiagrammQ"
        Me.picboxDiagrammQ.Size = New System.Drawing.Size(374, 182)
        Me.picboxDiagrammQ.TabIndex = 0
        Me.picboxDiagrammQ.TabStop = False
        '
        'lbAnzahlSchritte
        '
        Me.lbAnzahlSchritte.AutoSize = True
        Me.lbAnzahlSchritte.Location = New System.Drawing.Point(353, 47)
        Me.lbAnzahlSchritte.Name = "lbAnzahlSchritte"
        Me.lbAnzahlSchritte.Size = New System.Drawing.Size(39, 13)
        Me.lbAnzahlSchritte.TabIndex = 55
        Me.lbAnzahlSchritte.Text = "Anzahl"
        '
        'tbAnzahlSchritte
        '
        Me.tbAnzahlSchritte.Location = New System.Drawing.Point(399, 43)
        Me.tbAnzahlSchritte.Name = "tbAnzahlSchritte"
        Me.tbAnzahlSchritte.ReadOnly = True
        Me.tbAnzahlSchritte.Size = New System.Drawing.Size(72, 20)
        Me.tbAnzahlSchritte.TabIndex = 56
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.dgvWerteM, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dgvWerteQ, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(399, 100)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(196, 375)
        Me.TableLayoutPanel2.TabIndex = 57
        '
        'dgvWerteQ
        '
        Me.dgvWerteQ.AllowUserToAddRows = False
        Me.dgvWerteQ.AllowUserToDeleteRows = False
        Me.dgvWerteQ.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvWerteQ.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvWerteQ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWerteQ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn3})
        Me.dgvWerteQ.Location = New System.Drawing.Point(3, 190)
        Me.dgvWerteQ.Name = "dgvWerteQ"
        Me.dgvWerteQ.ReadOnly = True
        Me.dgvWerteQ.RowHeadersVisible = False
        Me.dgvWerteQ.Size = New System.Drawing.Size(190, 182)
        Me.dgvWerteQ.TabIndex = 48
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Offset"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Lastabstand"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "MaxQ"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Max Q"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'Stuetzweitenform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 508)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.tbAnzahlSchritte)
        Me.Controls.Add(Me.lbAnzahlSchritte)
        Me.Controls.Add(Me.tbSchritt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbBis)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbVon)
        Me.Controls.Add(Me.tbInfo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbWagen)
        Me.Controls.Add(Me.stw)
        Me.Controls.Add(Me.tbStuetzweite)
        Me.Controls.Add(Me.cbRefWagenListe)
        Me.Controls.Add(Me.btnBereich)
        Me.Controls.Add(Me.btnBerechnen)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(615, 542)
        Me.Name = "Stuetzweitenform"
        Me.Text = "Stuetzweitenform"
        CType(Me.picboxDiagrammM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferenzwagenlisteBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvWerteM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picboxDiagrammQ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.dgvWerteQ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picboxDiagrammM As PictureBox
    Friend WithEvents btnBerechnen As Button
    Friend WithEvents cbRefWagenListe As ComboBox
    Friend WithEvents ReferenzwagenlisteBindingSource As BindingSource
    Friend WithEvents bwRechner As System.ComponentModel.BackgroundWorker
    Friend WithEvents tbStuetzweite As TextBox
    Friend WithEvents stw As Label
    Friend WithEvents lbWagen As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents slbBerechnung As ToolStripStatusLabel
    Friend WithEvents pbarBerechnung As ToolStripProgressBar
    Friend WithEvents btnCancelCalc As ToolStripStatusLabel
    Friend WithEvents tbInfo As TextBox
    Friend WithEvents dgvWerteM As DataGridView
    Friend WithEvents tbVon As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents tbBis As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents tbSchritt As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnBereich As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents picboxDiagrammQ As PictureBox
    Friend WithEvents lbAnzahlSchritte As Label
    Friend WithEvents tbAnzahlSchritte As TextBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents dgvWerteQ As DataGridView
    Friend WithEvents Offset As DataGridViewTextBoxColumn
    Friend WithEvents MaxM As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
End Class
