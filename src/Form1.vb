''' <summary>
''' Hands the Access front end a file path through a registry setting: the file named on the command
''' line, or else a template copied to a user-chosen path. Every path then ends the process.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ' Cleared first so a stale path is not reopened.
            SaveSetting("PasportVO", "Edit", "OtevritSoubor", "")
            Dim soubor As String = Command()
            If Mid(soubor, 1, 1) = """" Then soubor = Mid(soubor, 2, Len(soubor) - 2)
            If FileEx(soubor) = 1 Then
                SaveSetting("PasportVO", "Edit", "OtevritSoubor", soubor)
                System.Diagnostics.Process.Start("c:\MIBEVEL\PasportVO\PasportVO.accde")
                End
            End If
            cmDLG.Filter = "Pasport VO|*.pvo"
            cmDLG.FileName = ""
            cmDLG.Title = "Zvolte umístění a název nového souboru"
            cmDLG.ShowDialog()
            ' An empty name from a cancelled dialog ends here.
            If Len(cmDLG.FileName) < 5 Then End
            FileCopy("c:\MIBEVEL\PasportVO\PasportVO.nul", cmDLG.FileName)
            SaveSetting("PasportVO", "Edit", "OtevritSoubor", cmDLG.FileName)
            System.Diagnostics.Process.Start("c:\MIBEVEL\PasportVO\PasportVO.accde")
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Chyba")
            End
        End Try
        End

    End Sub
End Class
