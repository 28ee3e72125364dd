Imports System.IO
Imports SKKacho

''' <summary>
''' The program folder (where SKKacho.exe lies) and the work folders of the tests: each test
''' starts from a program folder with no SKKacho.cfg and no profile, and no work folder left.
''' </summary>
Friend Module ProgramFolder

    Public ReadOnly AppDir As String = frmSKKMain.GetAppPath()

    Public Sub Reset()
        For Each f In Directory.GetFiles(AppDir, "*.ini").Concat({Path.Combine(AppDir, "SKKacho.cfg")})
            File.Delete(f)
        Next
        For Each d In Directory.GetDirectories(Path.GetTempPath(), "skk-*")
            Directory.Delete(d, True)
        Next
    End Sub

    ''' <summary>A new empty folder; the names are created in it as files, or as folders when they end in "/".</summary>
    Public Function NewFolder(ParamArray names() As String) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "skk-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each name In names
            If name.EndsWith("/") Then
                Directory.CreateDirectory(Path.Combine(dir, name))
            Else
                Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(dir, name)))
                File.WriteAllText(Path.Combine(dir, name), name)
            End If
        Next
        Return dir
    End Function

    ''' <summary>Writes name.ini as the settings dialog writes it, and SKKacho.cfg choosing it.</summary>
    Public Sub WriteProfile(ByVal name As String, ByVal moveFolder As String, ByVal folders() As String, ByVal extensions() As String, Optional ByVal extedisp As String = "0", Optional ByVal delefold As String = "0")
        Dim lines As New List(Of String) From {"MOVEFOLD=" & moveFolder, "EXTEDISP=" & extedisp, "DELEFOLD=" & delefold, "< FOLDER START >"}
        lines.AddRange(folders)
        lines.Add("< FOLDER END >")
        lines.Add("< EXTENSION START >")
        lines.AddRange(extensions)
        lines.Add("< EXTENSION END >")
        File.WriteAllText(Path.Combine(AppDir, name & ".ini"), String.Join(vbCrLf, lines) & vbCrLf)
        File.WriteAllText(Path.Combine(AppDir, "SKKacho.cfg"), "PROCPRIO=Normal" & vbCrLf & "STARTINI=" & name & ".ini" & vbCrLf)
    End Sub

    ''' <summary>Shows the main window as the program does, answering the dialogs its start opens.</summary>
    Public Function OpenMain(ByVal seen As List(Of String), ParamArray answers() As String) As frmSKKMain
        Dim main As New frmSKKMain
        Using d As New Dialogs(answers)
            main.Show()
            seen?.AddRange(d.Seen)
        End Using
        Return main
    End Function

    ''' <summary>実行 > 開始, answering the message that ends the search; returns the messages seen.</summary>
    Public Function Search(ByVal main As frmSKKMain, ParamArray answers() As String) As List(Of String)
        Using d As New Dialogs(If(answers.Length = 0, {"OK"}, answers))
            main.mnuStart.PerformClick()
            Return d.Seen
        End Using
    End Function

    ''' <summary>The listed rows as "name|extension|size|folder", sorted.</summary>
    Public Function Listed(ByVal main As frmSKKMain) As List(Of String)
        Return main.DataTable1.Rows.Cast(Of Data.DataRow)().Select(Function(r) String.Join("|", r("colstrFileName"), r("colstrFileExt"), r("colstrFileSize"), r("colstrPathName"))).OrderBy(Function(x) x, StringComparer.Ordinal).ToList()
    End Function

    ''' <summary>The names of the rows, in the grid's order.</summary>
    Public Function RowNames(ByVal main As frmSKKMain) As List(Of String)
        Return main.DataTable1.Rows.Cast(Of Data.DataRow)().Select(Function(r) CStr(r("colstrFileName"))).ToList()
    End Function

    ''' <summary>The names of the checked rows, sorted.</summary>
    Public Function Checked(ByVal main As frmSKKMain) As List(Of String)
        Return main.DataTable1.Rows.Cast(Of Data.DataRow)().Where(Function(r) CBool(r("colbolCheck"))).Select(Function(r) CStr(r("colstrFileName"))).OrderBy(Function(x) x, StringComparer.Ordinal).ToList()
    End Function

    ''' <summary>A mouse click on a grid cell, through the grid's own mouse handling.</summary>
    Public Sub ClickCell(ByVal grid As DataGrid, ByVal row As Integer, ByVal column As Integer)
        Dim bounds = grid.GetCellBounds(row, column)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, bounds.X + bounds.Width \ 2, bounds.Y + bounds.Height \ 2, 0)
        RaiseOn(grid, "OnMouseDown", e)
        RaiseOn(grid, "OnMouseUp", e)
        RaiseOn(grid, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Calls a control's protected On... method, as the control's window does.</summary>
    Public Sub RaiseOn(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>A key pressed in a control, handed first to the shortcuts as the message loop does; True when one took it.</summary>
    Public Function PressKey(ByVal target As Control, ByVal key As Keys) As Boolean
        Return target.PreProcessMessage(Message.Create(target.Handle, &H100, New IntPtr(key), IntPtr.Zero))
    End Function

    Public Function Cfg() As String
        Return File.ReadAllText(Path.Combine(AppDir, "SKKacho.cfg"))
    End Function

End Module
