Partial Class frmMain

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.UIC
        ' The two charts share the height of their panel.
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50))
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50))
        CDatenSchichtBindingSource.DataSource = My.Application.Daten
        ' The list is looked up when DataMember is set, so it is set again now that its parent
        ' holds the data; before, it lists the data layer itself.
        ReferenzwagenlisteBindingSource.DataMember = ""
        ReferenzwagenlisteBindingSource.DataMember = "Referenzwagenliste"

        ' The reference wagons are computed first: every wagon is compared with them.
        RechneReferenzwagen()

    End Sub

    Private Sub RechneReferenzwagen()

        Dim d = My.Application.Daten
        StarteRechnung(New CRechner(d.Referenzwagenliste, d.ReferenzwagenlisteCMod, d.MeineStuetzweitenstufen, My.Settings.Schrittweitenbeschraenkung, My.Settings.RatioRunden))

    End Sub

    ''' <summary>
    ''' Runs r in bwRechner; the compute button stays disabled until the run completes.
    ''' </summary>
    Private Sub StarteRechnung(ByVal r As CRechner)

        slbBerechnung.Text = My.Resources.Strings.strBerechnungGestartet
        btnBerechnen.Enabled = False
        btnCancelCalc.Enabled = True
        bwRechner.RunWorkerAsync(r)

    End Sub

    Private Sub bwRechner_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRechner.DoWork

        Dim worker = CType(sender, System.ComponentModel.BackgroundWorker)
        CType(e.Argument, CRechner).StarteRechnung(worker, e)

        ' A cancelled run has no result to read.
        If worker.CancellationPending Then
            e.Cancel = True
        End If

    End Sub

    Private Sub bwRechner_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwRechner.ProgressChanged

        If bwRechner.CancellationPending = False Then
            pbarBerechnung.Value = Math.Min(e.ProgressPercentage, pbarBerechnung.Maximum)
            slbBerechnung.Text = My.Resources.Strings.strBerechnungVon & CStr(e.UserState)
        End If

    End Sub

    Private Sub bwRechner_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRechner.RunWorkerCompleted

        slbBerechnung.Text = My.Resources.Strings.strBerechnungBeendet
        pbarBerechnung.Value = 0
        btnBerechnen.Enabled = True
        btnCancelCalc.Enabled = False

        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical, My.Resources.Strings.strProgrammTitel)
        End If

    End Sub

    Private Sub btnCancelCalc_Click(sender As Object, e As EventArgs) Handles btnCancelCalc.Click

        bwRechner.CancelAsync()
        btnCancelCalc.Enabled = False

    End Sub

End Class
