''' <summary>
''' Declares a public enum, SIZE_NM, whose single member 下 equals 5.
''' </summary>
Module modH0501MH_SetData

    ''' <summary>その他名マスタでサイズ名称を持つ MAIN</summary>
    Public Enum SIZE_NM
        下 = 5
    End Enum

End Module
