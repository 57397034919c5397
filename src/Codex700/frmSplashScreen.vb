''' <summary>
''' Builds the splash screen's rich-text info block when the form loads, and opens fixed web pages
''' when the info link or either logo picture is clicked. Each click handler hands a hard-coded
''' address to Process.Start; if launching fails, it shows a localized warning built from that
''' address plus the exception text.
''' </summary>
Public Class frmSplashScreen
    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ai As Microsoft.VisualBasic.ApplicationServices.AssemblyInfo = My.Application.Info
        Dim strInfo As String
        ' The RTF is built by concatenation: \b and \b0 switch bold on and off around labels, \par
        ' starts a new line, and the brace appended last closes the group opened here.
        strInfo = "{\rtf1\ansi "
        strInfo &= "\b " & "Programm:" & "\b0  " & My.Resources.Strings.strProgrammTitel
        ' The version comes from assembly metadata through My.Application.Info.
        strInfo &= "\par\b " & "Version:" & "\b0  " & ai.Version.ToString

        strInfo &= "\par\par " & "Powered by:"
        strInfo &= "\par\b " & "Gartaza OG " & "\b0 "
        strInfo &= "\par Musterstraße 1"
        strInfo &= "\par 1000 Musterstadt"
        strInfo &= "\par Austria"
        strInfo &= "\par http://www.gartaza.example"
        strInfo &= "\par office@gartaza.example"

        strInfo &= "}"
        rtbProgrammInfo.Rtf = strInfo
    End Sub

    Private Sub rtbProgrammInfo_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles rtbProgrammInfo.LinkClicked
        ' Every link in the box opens this same address, because e.LinkText is never read.
        Dim StrWebseite As String = "http://www.gartaza.example"
        Try
            Process.Start(StrWebseite)
        Catch ex As Exception
            ' The address is passed as the format argument to the localized message.
            MsgBox(String.Format(My.Resources.Strings.strkeinLink, StrWebseite) + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, My.Resources.Strings.strKeinLinkTitel)
        End Try
    End Sub

    Private Sub picSYLEDOR_Click(sender As Object, e As EventArgs) Handles picSYLEDOR.Click
        Dim StrWebseite As String = "http://www.syledor.example"
        Try
            Process.Start(StrWebseite)
        Catch ex As Exception
            MsgBox(String.Format(My.Resources.Strings.strkeinLink, StrWebseite) + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, My.Resources.Strings.strKeinLinkTitel)
        End Try
    End Sub

    Private Sub picGartaza_Click(sender As Object, e As EventArgs) Handles picGartaza.Click
        Dim StrWebseite As String = "http://www.gartaza.example"
        Try
            Process.Start(StrWebseite)
        Catch ex As Exception
            MsgBox(String.Format(My.Resources.Strings.strkeinLink, StrWebseite) + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, My.Resources.Strings.strKeinLinkTitel)
        End Try
    End Sub
End Class
