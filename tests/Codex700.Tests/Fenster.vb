''' <summary>
''' Runs a window as the program does: on a UI thread of its own, whose messages are pumped while
''' a test waits for the window.
''' </summary>
Public Module Fenster

    Public Function ProgrammDaten() As CDatenSchicht
        Return Global.Codex700.My.MyProject.Application.Daten
    End Function

    ''' <summary>
    ''' All windows live on one UI thread, as in the program: its message loop runs each test.
    ''' </summary>
    Public Sub ImUiThread(ByVal test As Action)
        SyncLock _sperreUi
            If _ui Is Nothing Then
                Dim bereit As New ManualResetEventSlim
                Dim t As New Thread(Sub()
                                        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                        _ui = New Control()
                                        _ui.CreateControl()
                                        bereit.Set()
                                        Application.Run()
                                    End Sub)
                t.IsBackground = True
                t.SetApartmentState(ApartmentState.STA)
                t.Start()
                bereit.Wait()
            End If
        End SyncLock
        Dim fehler As Exception = Nothing
        _ui.Invoke(Sub()
                       Try
                           test()
                       Catch ex As Exception
                           fehler = ex
                       End Try
                   End Sub)
        If fehler IsNot Nothing Then Throw New Exception(fehler.Message, fehler)
    End Sub
    Private _ui As Control
    Private ReadOnly _sperreUi As New Object

    Public Sub Warte(ByVal bedingung As Func(Of Boolean), Optional ByVal sekunden As Integer = 300)
        Dim uhr = Stopwatch.StartNew()
        Do Until bedingung()
            Application.DoEvents()
            Thread.Sleep(10)
            If uhr.Elapsed.TotalSeconds > sekunden Then Throw New TimeoutException("Das Fenster wurde nicht fertig.")
        Loop
    End Sub

    ''' <summary>
    ''' Shows the main window and waits until the reference wagons are computed.
    ''' </summary>
    Public Function Hauptfenster() As frmMain
        Dim f As New frmMain
        f.Show()
        WarteAufRechnung(f)
        Return f
    End Function

    Public Sub WarteAufRechnung(ByVal f As frmMain)
        Warte(Function() Not f.bwRechner.IsBusy AndAlso f.btnBerechnen.Enabled)
    End Sub

    ''' <summary>
    ''' Enters the D4 reference wagon's geometry with own weight 20 t and payload 70 t.
    ''' </summary>
    Public Sub GibD4WagenEin(ByVal f As frmMain)
        f.tbName.Text = "Testwagen D4"
        f.tbTypennummer.Text = "4711"
        f.tbGattungskennzahl.Text = "665"
        f.tbEigengewicht.Text = "20"
        f.tbNutzlast.Text = "70"
        Dim felder = f.gbWagendaten.Controls.OfType(Of TextBox).Where(Function(t) t.Left = f.Label3.Left And t.Top > f.Label3.Top).OrderBy(Function(t) t.Top).ToList()
        For i = 0 To 4
            felder(i).Text = {1.5, 1.8, 4.65, 1.8, 1.5}(i).ToString()
        Next
    End Sub

    ''' <summary>
    ''' Acts on the next modal dialog once it shows, as a user would; the action closes it.
    ''' </summary>
    Public Sub BeimDialog(ByVal aktion As Action(Of Form))
        Dim uhr As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler uhr.Tick, Sub()
                                 Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                 If dialog Is Nothing Then Return
                                 uhr.Stop()
                                 aktion(dialog)
                             End Sub
        uhr.Start()
    End Sub

    Public Function Lastgrenzen(ByVal f As frmMain) As Double()
        Return f.Lastgrenzfelder().Select(Function(t) CDbl(t.Text)).ToArray()
    End Function

End Module
