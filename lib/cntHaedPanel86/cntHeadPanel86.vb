' 800 幅の画面用ヘッダーパネル (cntHeadPanel と同じ)。
Public Class cntHeadPanel86
    Inherits cntHaedPanel.cntHeadPanel
End Class
