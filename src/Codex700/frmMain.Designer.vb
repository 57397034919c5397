Option Explicit On
Option Strict On
Option Infer On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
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

    Friend WithEvents lbANGEigengeweicht As System.Windows.Forms.Label
    Friend WithEvents tbEigengewicht As System.Windows.Forms.TextBox
    Friend WithEvents gbWagendaten As System.Windows.Forms.GroupBox
    Friend WithEvents lbTypennummer As System.Windows.Forms.Label
    Friend WithEvents tbTypennummer As System.Windows.Forms.TextBox
    Friend WithEvents lbAchsanzahl As System.Windows.Forms.Label
    Friend WithEvents gbErgebnis As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbNutzlast As System.Windows.Forms.TextBox
    Friend WithEvents btnBerechnen As System.Windows.Forms.Button
    Friend WithEvents picMaxQ As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents slbBerechnung As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pbarBerechnung As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents picMaxM As System.Windows.Forms.PictureBox
    Friend WithEvents tbNumAchsanzahl As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgvMaxWerte As System.Windows.Forms.DataGridView
    Friend WithEvents MaxMNLDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaxQNLDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StuetzweiteDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbLGD2 As System.Windows.Forms.Label
    Friend WithEvents lbLGC4 As System.Windows.Forms.Label
    Friend WithEvents tbLGD2 As System.Windows.Forms.TextBox
    Friend WithEvents tbLGC4 As System.Windows.Forms.TextBox
    Friend WithEvents lbLGC3 As System.Windows.Forms.Label
    Friend WithEvents lbLGC2 As System.Windows.Forms.Label
    Friend WithEvents lbLGB2 As System.Windows.Forms.Label
    Friend WithEvents lbLGB1 As System.Windows.Forms.Label
    Friend WithEvents lbLGA As System.Windows.Forms.Label
    Friend WithEvents tbLGC3 As System.Windows.Forms.TextBox
    Friend WithEvents tbLGC2 As System.Windows.Forms.TextBox
    Friend WithEvents tbLGB2 As System.Windows.Forms.TextBox
    Friend WithEvents tbLGB1 As System.Windows.Forms.TextBox
    Friend WithEvents tbLGA As System.Windows.Forms.TextBox
    Friend WithEvents lbLGE4 As System.Windows.Forms.Label
    Friend WithEvents lbLGD4 As System.Windows.Forms.Label
    Friend WithEvents lbLGD3 As System.Windows.Forms.Label
    Friend WithEvents tbLGE4 As System.Windows.Forms.TextBox
    Friend WithEvents tbLGD4 As System.Windows.Forms.TextBox
    Friend WithEvents tbLGD3 As System.Windows.Forms.TextBox
    Friend WithEvents lbLGE5 As System.Windows.Forms.Label
    Friend WithEvents tbLGE5 As System.Windows.Forms.TextBox
    Friend WithEvents cbRefWagenListe As System.Windows.Forms.ComboBox
    Friend WithEvents ReferenzwagenlisteBindingSource As System.Windows.Forms.BindingSource

    Friend WithEvents CDatenSchichtBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bwRechner As System.ComponentModel.BackgroundWorker
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancelCalc As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cbIstBestehend As System.Windows.Forms.CheckBox
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialogBasic As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialogBasic As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReferenzwagendetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefWagenDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefWagenRechnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbName As System.Windows.Forms.Label
    Friend WithEvents tbName As System.Windows.Forms.TextBox
    Friend WithEvents lbGattungskennzahl As System.Windows.Forms.Label
    Friend WithEvents tbGattungskennzahl As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbGesamtgewicht As System.Windows.Forms.TextBox
    Friend WithEvents lbGesamtgewicht As System.Windows.Forms.Label
    Friend WithEvents SpracheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeutschToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FranciseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalyseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefWagenSpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picSkizze As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cbVereinfacht As System.Windows.Forms.CheckBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTipNormal As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTipLaenger As System.Windows.Forms.ToolTip
    Friend WithEvents InfoAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuDgvMaxWerte As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AllesKopieren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbHatGleicheAchslasten As System.Windows.Forms.CheckBox
    Friend WithEvents cbIstSymmetrisch As System.Windows.Forms.CheckBox
    Friend WithEvents pdocUICBasic As pdocUICBasic
    Friend WithEvents STW As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaxM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RatioM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaxQ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RatioQ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DokumentationÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbD4xL As System.Windows.Forms.Label
    Friend WithEvents tbLGD4xL As System.Windows.Forms.TextBox
    Friend WithEvents lbCheckLG As System.Windows.Forms.Label
    Private WithEvents lbReferenzwagen As System.Windows.Forms.Label

    'Deklarationen für Listen
    Dim _lstDistanzen As List(Of TextBox)
    Dim _lstLastEG As List(Of TextBox)
    Dim _lstLastNL As List(Of TextBox)

    Private _Wagen As Codex700Core.CWagen
    Private _Filename As String         ' Name of the currently open file
    Private _DefaultTitle As String     ' Name of application
    Private _OpenCalled As Boolean
    Private _Modified As Boolean
End Class
