' Runs a CRechner calculation on the BackgroundWorker bwRechner, either for the single value in
' tbStuetzweite or over the tbVon/tbBis/tbSchritt range, and shows the positive maximum M and Q
' per offset in two grids and two diagrams. The two button handlers build the train from the combo
' selection and pass the CRechner as the worker argument. DoWork runs it off the UI thread,
' ProgressChanged moves the bar, and RunWorkerCompleted splits the result into _lstMaxM and
' _lstMaxQ. The diagram methods redraw from those lists on every resize. Both start buttons stay
' disabled until the completed handler runs, so a new run cannot start while one is busy.
Imports Codex700Core

Public Class frmStuetzweitenform

    Private Sub bwRechner_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRechner.DoWork 'als 2. Thread

        ' DoWork runs on a worker thread, so the status label is changed through Invoke on the UI
        ' thread.
        Me.Invoke(Sub() slbBerechnung.Text = My.Resources.Strings.strBerechnungGestartet)
        Dim worker As System.ComponentModel.BackgroundWorker
        worker = CType(sender, System.ComponentModel.BackgroundWorker)
        Dim myRechner As CRechner
        myRechner = CType(e.Argument, CRechner)
        ' StarteRechnung gets the worker and the event args so it can report progress and check
        ' for cancellation; e.Result is not set here, so the list read in RunWorkerCompleted has
        ' to come from StarteRechnung.
        myRechner.StarteRechnung(worker, e)


        ' Setting e.Cancel makes e.Cancelled True in RunWorkerCompleted, which then skips reading
        ' e.Result, since reading it after a cancel throws.
        If worker.CancellationPending Then
            e.Cancel = True
        End If

    End Sub

    Private Sub bwRechner_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwRechner.ProgressChanged

        ' Progress reports that arrive after a cancel request are ignored, so the bar and label
        ' stop moving once the user has cancelled.
        If bwRechner.CancellationPending = False Then
            pbarBerechnung.Value = e.ProgressPercentage
            slbBerechnung.Text = My.Resources.Strings.strBerechnungVon & CStr(e.UserState)

        End If

    End Sub


    ''' <summary>
    ''' Filled only after a successful run; until then it is Nothing, which UpdateGrafikM and
    ''' UpdateGrafikQ check before drawing.
    ''' </summary>
    Private _lstMaxM As List(Of KeyValuePair(Of Double, Double))

    Private _lstMaxQ As List(Of KeyValuePair(Of Double, Double))


    Private Sub bwRechner_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRechner.RunWorkerCompleted

        slbBerechnung.Text = My.Resources.Strings.strBerechnungBeendet
        pbarBerechnung.Value = 0
        btnBerechnen.Enabled = True
        btnBereich.Enabled = True
        btnCancelCalc.Enabled = False

        ' Errors are shown first; a cancelled run leaves the previous grids, lists and diagrams
        ' untouched.
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical, My.Resources.Strings.strProgrammTitel)
        ElseIf e.Cancelled = False Then

            Dim StuetzweitenTabelle = CType(e.Result, List(Of KeyValuePair(Of Double, CRechner.MQ)))

            _lstMaxM = New List(Of KeyValuePair(Of Double, Double))
            _lstMaxQ = New List(Of KeyValuePair(Of Double, Double))

            Dim tblQ As DataTable = New DataTable("MaxWerteQ")
            ' Columns added without a type are String columns, so offsets and values are stored as
            ' text.
            tblQ.Columns.Add("Offset")
            tblQ.Columns.Add("MaxQ")

            For Each kvp In StuetzweitenTabelle
                ' Only offsets with Q above zero are kept, so the Q and M tables can have
                ' different row counts and offsets.
                If kvp.Value.Q > 0 Then
                    Dim datrow As DataRow = tblQ.NewRow
                    datrow.Item("Offset") = kvp.Key
                    datrow.Item("MaxQ") = kvp.Value.Q
                    tblQ.Rows.Add(datrow)
                    _lstMaxQ.Add(New KeyValuePair(Of Double, Double)(kvp.Key, kvp.Value.Q))
                End If
            Next

            Dim tblM As DataTable = New DataTable("MaxWerteM")
            'Offset und  MaxM als Spalte
            tblM.Columns.Add("Offset")
            tblM.Columns.Add("MaxM")

            For Each kvp In StuetzweitenTabelle
                If kvp.Value.M > 0 Then
                    Dim datrow As DataRow = tblM.NewRow
                    datrow.Item("Offset") = kvp.Key
                    datrow.Item("MaxM") = kvp.Value.M
                    tblM.Rows.Add(datrow)
                    _lstMaxM.Add(New KeyValuePair(Of Double, Double)(kvp.Key, kvp.Value.M))
                End If
            Next

            dgvWerteM.DataSource = tblM
            dgvWerteQ.DataSource = tblQ

            ' Each call returns what ZeichneStw returns, or 0 when its list is empty, and that
            ' value is written into tbInfo.
            Dim max_m As Double = UpdateGrafikM()
            Dim max_q As Double = UpdateGrafikQ()

            tbInfo.Text = "Max M = " + max_m.ToString() & " Max Q = " + max_q.ToString
        End If
    End Sub

    Private Sub btnBerechnen_Click(sender As Object, e As EventArgs) Handles btnBerechnen.Click

        ' Only tbStuetzweite is checked for a number; the text itself goes to the CRechner
        ' constructor unconverted.
        If (IsNumeric(tbStuetzweite.Text)) And (cbRefWagenListe.SelectedIndex > -1) Then

            btnBerechnen.Enabled = False
            btnBereich.Enabled = False
            btnCancelCalc.Enabled = True

            ' Index 0 uses the single Gueterwagen, index 1 the whole MeinZug, and every later
            ' index maps to Referenzwagenliste shifted by two, e.g. SelectedIndex 4 uses
            ' Referenzwagenliste.Item(2).
            If cbRefWagenListe.SelectedIndex = 0 Then

                Dim meinZug As CZug
                meinZug = New CZug
                meinZug.WagenListe.Add(My.Application.Daten.Gueterwagen)
                meinZug.MeineStuetzweitenstufen = My.Application.Daten.MeineStuetzweitenstufen
                Dim myRechner As CRechner
                myRechner = New CRechner(meinZug, tbStuetzweite.Text, My.Settings.Schrittweitenbeschraenkung, My.Settings.RatioRunden)
                bwRechner.RunWorkerAsync(myRechner)

            ElseIf cbRefWagenListe.SelectedIndex = 1 Then
                Dim myRechner As CRechner
                ' The application-wide MeinZug is passed itself instead of a newly built CZug.
                myRechner = New CRechner(My.Application.Daten.MeinZug, tbStuetzweite.Text, My.Settings.Schrittweitenbeschraenkung, My.Settings.RatioRunden)
                bwRechner.RunWorkerAsync(myRechner)

            Else

                Dim meinZug As CZug
                meinZug = New CZug
                meinZug.MeineStuetzweitenstufen = My.Application.Daten.MeineStuetzweitenstufen
                meinZug.Name = cbRefWagenListe.Text
                meinZug.WagenListe.Add(My.Application.Daten.Referenzwagenliste.Item(cbRefWagenListe.SelectedIndex - 2))
                Dim myRechner As CRechner
                myRechner = New CRechner(meinZug, tbStuetzweite.Text, My.Settings.Schrittweitenbeschraenkung, My.Settings.RatioRunden)
                bwRechner.RunWorkerAsync(myRechner)

            End If
        End If
    End Sub


    Private Sub btnBereich_Click(sender As Object, e As EventArgs) Handles btnBereich.Click
        ' The range run also needs tbVon, tbBis and tbSchritt to be numeric; otherwise nothing
        ' happens and the buttons stay enabled.
        If (IsNumeric(tbVon.Text)) And (IsNumeric(tbBis.Text)) And (IsNumeric(tbStuetzweite.Text)) And (IsNumeric(tbSchritt.Text)) And (cbRefWagenListe.SelectedIndex > -1) Then

            btnBerechnen.Enabled = False
            btnBereich.Enabled = False
            btnCancelCalc.Enabled = True


            If cbRefWagenListe.SelectedIndex = 0 Then
                Dim meinZug As CZug
                meinZug = New CZug
                meinZug.WagenListe.Add(My.Application.Daten.Gueterwagen)
                meinZug.MeineStuetzweitenstufen = My.Application.Daten.MeineStuetzweitenstufen
                Dim myRechner As CRechner
                myRechner = New CRechner(meinZug, tbStuetzweite.Text, tbVon.Text, tbBis.Text, tbSchritt.Text, My.Settings.Schrittweitenbeschraenkung, My.Settings.RatioRunden)
                bwRechner.RunWorkerAsync(myRechner)
            ElseIf cbRefWagenListe.SelectedIndex = 1 Then
                Dim myRechner As CRechner
                myRechner = New CRechner(My.Application.Daten.MeinZug, tbStuetzweite.Text, tbVon.Text, tbBis.Text, tbSchritt.Text, My.Settings.Schrittweitenbeschraenkung, My.Settings.RatioRunden)
                bwRechner.RunWorkerAsync(myRechner)

            Else
                Dim meinZug As CZug
                meinZug = New CZug
                meinZug.MeineStuetzweitenstufen = My.Application.Daten.MeineStuetzweitenstufen
                meinZug.Name = cbRefWagenListe.Text
                ' The combo items from index 2 on must follow the order of Referenzwagenliste, or
                ' the wrong wagon or an out-of-range index results.
                meinZug.WagenListe.Add(My.Application.Daten.Referenzwagenliste.Item(cbRefWagenListe.SelectedIndex - 2))
                Dim myRechner As CRechner
                myRechner = New CRechner(meinZug, tbStuetzweite.Text, tbVon.Text, tbBis.Text, tbSchritt.Text, My.Settings.Schrittweitenbeschraenkung, My.Settings.RatioRunden)
                bwRechner.RunWorkerAsync(myRechner)

            End If
        End If
    End Sub

    Private Sub btnCancelCalc_Click(sender As Object, e As EventArgs) Handles btnCancelCalc.Click

        ' CancelAsync only sets CancellationPending; the run stops when StarteRechnung notices it,
        ' and the completed handler re-enables the start buttons.
        bwRechner.CancelAsync()
        btnCancelCalc.Enabled = False

    End Sub

    Private Sub Stuetzweitenform_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.UIC

        ' Preselecting index 0 lets both start buttons pass their SelectedIndex > -1 check without
        ' user action.
        cbRefWagenListe.SelectedIndex = 0

    End Sub

    Private Sub tbBis_TextChanged(sender As Object, e As EventArgs) Handles tbBis.TextChanged
        UpdateAnzahlSchritte()
    End Sub

    Private Sub tbVon_TextChanged(sender As Object, e As EventArgs) Handles tbVon.TextChanged
        UpdateAnzahlSchritte()
    End Sub

    Private Sub tbSchritt_TextChanged(sender As Object, e As EventArgs) Handles tbSchritt.TextChanged
        UpdateAnzahlSchritte()

    End Sub

    Private Sub UpdateAnzahlSchritte()
        If (IsNumeric(tbVon.Text)) And (IsNumeric(tbBis.Text)) And (IsNumeric(tbSchritt.Text)) Then
            ' The step count rounds up, e.g. von 0, bis 10, Schritt 3 gives 10 / 3 = 3.33 and
            ' shows 4. A Schritt of 0 gives Infinity, and bis below von gives a negative count.
            ' While any field is not numeric, the old count stays shown.
            Me.tbAnzahlSchritte.Text = Math.Ceiling((CDbl(tbBis.Text) - CDbl(tbVon.Text)) / CDbl(tbSchritt.Text)).ToString

        End If
    End Sub

    ''' <summary>
    ''' Resizing redraws from the stored list; before the first completed run nothing is drawn.
    ''' </summary>
    Private Sub picboxDiagrammM_SizeChanged(sender As Object, e As EventArgs) Handles picboxDiagrammM.SizeChanged
        UpdateGrafikM()
    End Sub


    Private Sub picboxDiagrammQ_SizeChanged(sender As Object, e As EventArgs) Handles picboxDiagrammQ.SizeChanged
        UpdateGrafikQ()
    End Sub

    Private Function UpdateGrafikM() As Double
        If _lstMaxM IsNot Nothing Then
            If _lstMaxM.Count > 0 Then

                ' The chart is drawn into picboxDiagrammM, and the Double that ZeichneStw returns
                ' is passed on to the caller.
                Return CZeichner.ZeichneStw(_lstMaxM, "Offset", "Max M", picboxDiagrammM)

            End If
        End If
        Return 0
    End Function


    Private Function UpdateGrafikQ() As Double
        If _lstMaxQ IsNot Nothing Then
            If _lstMaxQ.Count > 0 Then

                Return CZeichner.ZeichneStw(_lstMaxQ, "Offset", "Max Q", picboxDiagrammQ)
            End If
        End If
        Return 0
    End Function

End Class
