' Shows the About dialog. On load it fills in the product version and, if a license user is
' recorded, a licensed-to line. The link label opens its own text in the shell. The update button
' runs an HTTP version check and reports either the newer remote version, that there is no update,
' or a categorized error in a message box.
Imports System.Text

Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' バージョン表示をする
        lblVer.Text = System.Windows.Forms.Application.ProductVersion

        ' An empty license user clears the label, so no bare "licensed to" prefix is shown.
        If G_oServer.LicenseUser = "" Then
            lblLicensed.Text = ""
        Else
            lblLicensed.Text = "ライセンス登録者：" & G_oServer.LicenseUser
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub lblHomepage_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHomepage.LinkClicked
        ' The label's displayed text is exactly what gets passed to the shell to open.
        System.Diagnostics.Process.Start(lblHomepage.Text)
    End Sub

    Private Sub btnCheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckUpdate.Click
        Dim hc As New JalsaTro.BaseUtil.Version.HttpChecker("http://www.vendor.example/html/sabameshi/update/version")
        Try
            ' Refresh is called before HasUpdate and RemoteVersion are read. Any exception from
            ' these calls falls through to the handlers below.
            hc.Refresh()
            If hc.HasUpdate Then

                Dim msg As New StringBuilder
                msg.AppendLine("新しいバージョンが公開されています。")
                msg.Append("現在公開中の最新バージョンは")
                msg.Append(hc.RemoteVersion.Version)
                msg.Append("です")
                MessageBox.Show(msg.ToString, "最新版にアップデートしてください", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                MessageBox.Show("更新はありませんでした。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As System.Net.WebException
            Dim msg As New StringBuilder
            msg.AppendLine("更新の確認中にエラーが発生しました。")
            msg.AppendLine()
            msg.AppendLine("【エラー内容】")
            msg.AppendLine("通信中にエラーが発生しました。")
            msg.AppendLine(ex.Message)
            MessageBox.Show(msg.ToString, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Catch ex As System.IO.FileNotFoundException
            Dim msg As New StringBuilder
            msg.AppendLine("更新の確認中にエラーが発生しました。")
            msg.AppendLine()
            msg.AppendLine("【エラー内容】")
            msg.AppendLine("構成ファイルの一部が見つかりません。インストールしなおしてください。")
            MessageBox.Show(msg.ToString, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Catch ex As Exception
            Dim msg As New StringBuilder
            msg.AppendLine("更新の確認中にエラーが発生しました。")
            msg.AppendLine()
            msg.AppendLine("【エラー内容】")

            ' The raw exception message follows the heading directly, with no category line as the
            ' network case has.
            msg.AppendLine(ex.Message)
            MessageBox.Show(msg.ToString, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
