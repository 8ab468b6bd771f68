''' <summary>
''' バージョン情報。ファームウェアと COM ポートは Form1 が設定する
''' </summary>
Public Class frmVersionInfo

  Private Sub frmVersionInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    lblVersion.Text = "Version " & My.Application.Info.Version.ToString
  End Sub

End Class
