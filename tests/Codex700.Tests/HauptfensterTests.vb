Public Class HauptfensterTests

    <Fact>
    Public Sub P1_Start_rechnet_die_Referenzwagen_und_listet_die_Klassen()
        ImUiThread(Sub()
                       Using f = Hauptfenster()
                           Assert.Equal(Global.Codex700.My.Resources.Strings.strBerechnungBeendet, f.slbBerechnung.Text)
                           Assert.Equal({"A", "B1", "B2", "C2", "C3", "C4", "D2", "D3", "D4", "D4xL", "E4", "E5"},
                                        f.cbRefWagenListe.Items.Cast(Of Object).Select(Function(i) f.cbRefWagenListe.GetItemText(i)))
                           Assert.All(f.CDatenSchichtBindingSource.List.Cast(Of Codex700Core.CDatenSchicht).Single.Referenzwagenliste,
                                      Sub(w) Assert.NotEmpty(w.MaxWerteListe))
                       End Using
                   End Sub)
    End Sub

End Class
