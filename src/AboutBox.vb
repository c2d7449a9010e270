Imports System.Reflection
Imports System.IO

Public NotInheritable Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registration status comes from reg.key in the application folder. The file text is
        ' passed through crp.DecryptData, and the result must contain a fixed marker substring. A
        ' missing file and a missing marker both show the same red "Unregistered" text.
        Dim crp As New Simple3Des("wp1-007")
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\reg.key") Then
            Dim regcheck As String
            regcheck = crp.DecryptData(My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\reg.key"))
            If regcheck.Contains("callatec") Then
                RegLabel.Text = "Registration status: Registered"
                RegLabel.ForeColor = Color.DarkGreen
            Else
                RegLabel.Text = "Registration status: Unregistered"
                RegLabel.ForeColor = Color.IndianRed
            End If
        Else
            RegLabel.Text = "Registration status: Unregistered"
            RegLabel.ForeColor = Color.IndianRed
        End If
        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty assembly title falls back to the assembly name without its extension, so the
        ' window caption is never just "About ".
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.DesrcLabel.Text = My.Application.Info.Description
        Dim reflist As String
        reflist = ""
        ' Each loaded assembly adds one CRLF-terminated line, such as "-name.dll, Version: x". The
        ' version comes from the file's ProductVersion, read from its location on disk, not from
        ' the assembly version.
        For Each assem As Assembly In My.Application.Info.LoadedAssemblies
            reflist = reflist & "-" & Path.GetFileName(assem.Location) & ", Version: " & System.Diagnostics.FileVersionInfo.GetVersionInfo(assem.Location).ProductVersion & vbCrLf
        Next
        ' WorkingSet is in bytes and is divided by 1024 twice, then rounded to two decimals. For
        ' example, 52,428,800 bytes shows as "50MB".
        Me.TextBoxDescription.Text = "Warning: This computer program is protected by copyright law and international treaties. Unauthorized reproduction or distribution of this program, or any portion of it, may result in severe civil and criminal penalties, and will be prosecuted to the maximum extent possible under the law." & vbCrLf & vbCrLf & "Used memory: " & Math.Round(My.Application.Info.WorkingSet / 1024 / 1024, 2).ToString & "MB" & vbCrLf & "Loaded assemblies:" & vbCrLf & vbCrLf & reflist
        ' Places BetaLabel 3 px inside the right edge of the version label. For example, X = 100
        ' and Width = 80 give Left = 177.
        BetaLabel.Left = LabelVersion.Location.X + LabelVersion.Width - 3
        ' Top = Y - Height + 3 puts BetaLabel's bottom edge 3 px below the top of the version
        ' label, so it sits raised and overlapping like a superscript.
        BetaLabel.Top = LabelVersion.Location.Y - BetaLabel.Height + 3
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub HomeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeButton.Click
        Process.Start("http://www.vendor.example")
    End Sub

    Private Sub LicButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicButton.Click
        ' The license viewer is built in code: one read-only, multiline TextBox fills a fixed-size
        ' dialog centred on this form.
        Dim licform As New Form
        Dim licText As New TextBox
        licform.Width = 600
        licform.Height = 300
        licform.ShowInTaskbar = False
        licform.StartPosition = FormStartPosition.CenterParent
        licform.Text = "End-User License Agreement"
        licform.ShowIcon = False
        licform.MaximizeBox = False
        licform.MinimizeBox = False
        licText.Dock = DockStyle.Fill
        licText.ReadOnly = True
        licText.Multiline = True
        licText.Cursor = Cursors.Arrow
        ' If EULA.txt cannot be read for any reason, an error box appears and the handler returns
        ' before the dialog is shown.
        Try
            licText.Text = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\EULA.txt")
        Catch ex As Exception
            MsgBox("The license file is not present. Please re-install the application.", MsgBoxStyle.Critical, My.Application.Info.Title)
            licform.Close()
            Exit Sub
        End Try
        licText.TabStop = False
        Dim licfont As New System.Drawing.Font(Me.Font.FontFamily, 11, FontStyle.Regular)
        licText.Font = licfont
        licText.ScrollBars = ScrollBars.Vertical
        licform.Controls.Add(licText)
        ' ShowDialog blocks until the user closes the window. The form and the font are disposed
        ' only afterwards, because the TextBox uses the font until then.
        licform.ShowDialog()
        licform.Dispose()
        licfont.Dispose()
    End Sub

    Private Sub VersionButton_Click(sender As System.Object, e As System.EventArgs) Handles VersionButton.Click
        ' Opens History.txt with whatever program the system associates with it. Any failure, such
        ' as a missing file, is swallowed, so the button then does nothing.
        Try
            Process.Start(My.Application.Info.DirectoryPath & "\History.txt")
        Catch ex As Exception

        End Try
    End Sub
End Class
