Imports System.IO
Imports SKKacho

<Collection("program folder")>
Public Class MainFormTests

    Public Sub New()
        ProgramFolder.Reset()
    End Sub

    <Fact>
    Public Sub FirstStartWritesDefaultsAndWarnsAboutTheMissingFolder()
        Dim seen As New List(Of String)
        Using main = OpenMain(seen, "OK", "OK")
            Assert.Equal("PROCPRIO=Normal" & vbCrLf & "STARTINI=デフォルト.ini" & vbCrLf, Cfg())
            Assert.Contains("< EXTENSION START >" & vbCrLf & "jpg" & vbCrLf, File.ReadAllText(Path.Combine(AppDir, "デフォルト.ini")))
            Assert.Equal({"デフォルト"}, main.cmbSettei.Items.Cast(Of String)())
            Assert.Equal("デフォルト", main.cmbSettei.Text)
            Assert.Equal("スピード検索課長 - 指定拡張子以外検索 Ver 1.0", main.Text)
            Assert.Equal(2, seen.Count)
            Assert.StartsWith("指定されているフォルダが見つかりません。", seen(0))
            Assert.StartsWith("検索対象のフォルダが１つも見つかりませんでした。", seen(1))
            Assert.False(main.mnuStart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithAValidProfileEnablesStart()
        Dim pics = NewFolder("a.jpg")
        WriteProfile("pics", pics, {pics}, {"jpg"})
        Dim seen As New List(Of String)
        Using main = OpenMain(seen)
            Assert.Empty(seen)
            Assert.True(main.Visible)
            Assert.True(main.mnuStart.Enabled)
        End Using
    End Sub

End Class
