' 800 幅の画面用ファンクションキーパネル (cntFkeyPanel と同じ)。
Public Class cntFkeyPanel86
    Inherits cntFkeyPanel.cntFkeyPanel
End Class
