Option Strict On
Option Explicit On

Namespace My.Resources

    'The program's texts, from Strings.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Strings

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Codex700.Strings", GetType(Strings).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property strProgrammTitel() As String
            Get
                Return ResourceManager.GetString("strProgrammTitel")
            End Get
        End Property

        Friend ReadOnly Property strBerechnungGestartet() As String
            Get
                Return ResourceManager.GetString("strBerechnungGestartet")
            End Get
        End Property

        Friend ReadOnly Property strBerechnungVon() As String
            Get
                Return ResourceManager.GetString("strBerechnungVon")
            End Get
        End Property

        Friend ReadOnly Property strBerechnungBeendet() As String
            Get
                Return ResourceManager.GetString("strBerechnungBeendet")
            End Get
        End Property

        Friend ReadOnly Property strkeinLink() As String
            Get
                Return ResourceManager.GetString("strkeinLink")
            End Get
        End Property

        Friend ReadOnly Property strKeinLinkTitel() As String
            Get
                Return ResourceManager.GetString("strKeinLinkTitel")
            End Get
        End Property

        Friend ReadOnly Property strKeineZahl() As String
            Get
                Return ResourceManager.GetString("strKeineZahl")
            End Get
        End Property

        Friend ReadOnly Property strAenderungenSpeichern() As String
            Get
                Return ResourceManager.GetString("strAenderungenSpeichern")
            End Get
        End Property

        Friend ReadOnly Property strKeineWagendatei() As String
            Get
                Return ResourceManager.GetString("strKeineWagendatei")
            End Get
        End Property

        Friend ReadOnly Property strDateifilter() As String
            Get
                Return ResourceManager.GetString("strDateifilter")
            End Get
        End Property

        Friend ReadOnly Property strKeinWagen() As String
            Get
                Return ResourceManager.GetString("strKeinWagen")
            End Get
        End Property

        Friend ReadOnly Property strTextfilter() As String
            Get
                Return ResourceManager.GetString("strTextfilter")
            End Get
        End Property

        Friend ReadOnly Property strAbbrechen() As String
            Get
                Return ResourceManager.GetString("strAbbrechen")
            End Get
        End Property
    End Module
End Namespace
