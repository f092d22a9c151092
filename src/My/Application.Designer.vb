Namespace My

  Partial Friend Class MyApplication

    'メインフォームを指定する
    Protected Overrides Sub OnCreateMainForm()
      Me.MainForm = Global.NetCheckSample.Form1
    End Sub

  End Class

End Namespace
