''' <summary>
''' Runs a window as the program does: on a UI thread of its own, whose messages are pumped while
''' a test waits for the window.
''' </summary>
Public Module Fenster

    Public Sub ImUiThread(ByVal test As Action)
        Dim fehler As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                    test()
                                Catch ex As Exception
                                    fehler = ex
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If fehler IsNot Nothing Then Throw New Exception(fehler.Message, fehler)
    End Sub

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

End Module
