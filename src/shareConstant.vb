''' <summary>
''' Shared title and executable-name strings; frmSKKVer uses strTitle in its label and mail subject.
''' </summary>
Module shareConstant

    Public strTitle As String = "スピード検索課長 - 指定拡張子以外検索"
    Public strExeName As String = "SKKacho"

End Module
