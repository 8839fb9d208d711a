<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each job of the editor, run through frmCMEditor as the program shows it, with config.txt and
''' CMdata.txt next to the program, started from a temporary game folder laid out as the stand-in in stubs/.
''' </summary>
Public Class frmCMEditorTests
    Implements IDisposable

    ''' <summary>
    ''' config.txt and CMdata.txt sit in the program's own folder, which every test shares; that is
    ''' why the assembly turns off xUnit's parallel test runs, and why the constructor deletes both
    ''' files.
    ''' </summary>
    ReadOnly Folder As String = Application.StartupPath
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own random temporary game
    ''' folder, and Dispose removes it.
    ''' </summary>
    ReadOnly Game As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    ''' <summary>
    ''' The constructor creates only this file's directory, not the file, so a test can tell whether
    ''' the editor has written the params file yet.
    ''' </summary>
    ReadOnly Lua As String = Game & "/Mods/aircrafts/A-10C/Cockpit/Scripts/AN_ALE40V/device/AN_ALE40V_params.lua"
    Dim Editor As frmCMEditor

    Public Sub New()
        ' File.Delete does not throw for a missing file, so every test starts as a first start
        ' unless it calls Store.
        IO.File.Delete(Folder & "/config.txt")
        IO.File.Delete(Folder & "/CMdata.txt")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Lua))
        Environment.CurrentDirectory = Game
    End Sub

    ''' <summary>
    ''' The form is disposed before the folder is deleted recursively, which also removes the params
    ''' file and the Mods tree.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Editor IsNot Nothing Then Editor.Dispose()
        IO.Directory.Delete(Game, True)
    End Sub

    ''' <summary>Writes config.txt with the game folder and CMdata.txt with program p as p, p Mod 7, 0.25 * (1 + p Mod 4), p + 1.</summary>
    Private Sub Store()
        IO.File.WriteAllText(Folder & "/config.txt", Game & vbNewLine)
        ' Writes 26 programs of 4 lines each, 104 lines in all. Mod binds tighter than +, so p = 5
        ' gives "5", "5", "0.5", "6". CStr follows the current culture, so under de-DE the third
        ' line is "0,5".
        IO.File.WriteAllLines(Folder & "/CMdata.txt", Enumerable.Range(0, 26).SelectMany(Function(p) {CStr(p), CStr(p Mod 7), CStr(0.25 * (1 + p Mod 4)), CStr(p + 1)}))
    End Sub

    Private Function Stored(p As Integer) As String
        ' Builds the row text a list shows for stored program p. For example, Stored(17) is "17 -
        ' 3 - 0.5 - 18".
        Return p & " - " & (p Mod 7) & " - " & 0.25 * (1 + p Mod 4) & " - " & (p + 1)
    End Function

    ''' <summary>Runs the action, pressing the named buttons of the modal dialogs it opens, in order, and closes any more; a folder dialog gets the game folder chosen first. Returns how many dialogs opened.</summary>
    Private Function Answering(action As Action, ParamArray buttons As String()) As Integer
        Dim answered As Integer = 0
        ' A WinForms Timer ticks through the message loop, which a modal dialog keeps pumping. Its
        ' handler therefore still runs while the action is blocked inside ShowDialog.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' Any visible form other than the editor is taken as the open dialog.
                Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso Not TypeOf f Is frmCMEditor)
                If dialog Is Nothing Then Return
                answered += 1
                ' Dialogs beyond the listed buttons are closed, so an unexpected dialog cannot
                ' leave the action blocked for ever.
                If answered > buttons.Length Then dialog.Close() : Return
                Dim tree = dialog.Controls.OfType(Of TreeView)().FirstOrDefault()
                ' A TreeView marks the folder dialog, and its game-folder node is selected before
                ' the button is pressed.
                If tree IsNot Nothing Then tree.SelectedNode = FolderNode(tree.Nodes(0).Nodes)
                ' First throws if no button has the expected text, which fails the test.
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = buttons(answered - 1)).PerformClick()
            End Sub
        timer.Start()
        ' The action runs on this thread and returns only after its dialogs have closed. The count
        ' therefore covers every dialog it opened.
        action()
        timer.Stop()
        Return answered
    End Function

    ''' <summary>Opens the folder dialog's tree down to the game folder, as a user clicks through it.</summary>
    Private Function FolderNode(nodes As TreeNodeCollection) As TreeNode
        For Each node As TreeNode In nodes
            ' The full path is read from the node's RealPath property by reflection, including
            ' non-public members.
            Dim real As String = CStr(node.GetType().GetProperty("RealPath", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(node))
            If real = Game Then Return node
            ' Only ancestors of the game folder, or nodes whose path is not rooted at "/", are
            ' opened. The trailing "/" keeps "/tmp/ab" from matching "/tmp/abc", and a root of "/"
            ' becomes "" & "/" after TrimEnd.
            If Game.StartsWith(real.TrimEnd("/"c) & "/") OrElse Not real.StartsWith("/") Then
                node.Expand()
                Dim found = FolderNode(node.Nodes)
                If found IsNot Nothing Then Return found
            End If
        Next
        ' When nothing matches, the caller's SelectedNode becomes Nothing.
        Return Nothing
    End Function

    Private Function Open() As Integer
        Editor = New frmCMEditor()
        ' Returns 1 when config.txt is missing and the folder dialog is answered with OK, and 0
        ' when the stored folder is used.
        Return Answering(AddressOf Editor.Show, "OK")
    End Function

    Private Function Find(Of T As Control)(name As String) As T
        ' The search goes through nested controls as well. Index 0 throws when no control has the
        ' name.
        Return CType(Editor.Controls.Find(name, True)(0), T)
    End Function

    Private Function Shown() As String
        ' numIntv goes through CDbl so that trailing Decimal zeros drop and the text matches
        ' Stored, e.g. 1.00 shows as 1.
        Return Find(Of Label)("lblProgram").Text & ": " & Find(Of NumericUpDown)("numChaff").Value & " - " & Find(Of NumericUpDown)("numFlare").Value & " - " & CDbl(Find(Of NumericUpDown)("numIntv").Value) & " - " & Find(Of NumericUpDown)("numCycl").Value
    End Function

    Private Function Rows() As String()
        ' List 1 holds programs 0 to 12 and list 2 holds 13 to 25, so an index into this array is
        ' the program number.
        Return Find(Of ListBox)("lstProgramList1").Items.Cast(Of String).Concat(Find(Of ListBox)("lstProgramList2").Items.Cast(Of String)).ToArray()
    End Function

    Private Function Click(name As String, ParamArray buttons As String()) As Integer
        Return Answering(AddressOf Find(Of Button)(name).PerformClick, buttons)
    End Function

    Private Sub AssertAllDefaults()
        ' Every program reset gives 104 lines of 0, 0, 0.25 and 1.
        Assert.Equal(Enumerable.Repeat({"0", "0", "0.25", "1"}, 26).SelectMany(Function(x) x), IO.File.ReadAllLines(Folder & "/CMdata.txt"))
        Assert.Equal(Enumerable.Repeat("0 - 0 - 0.25 - 1", 26), Rows())
    End Sub

    Private Sub SetFields(chaff As Decimal, flare As Decimal, intv As Decimal, cycle As Decimal)
        Find(Of NumericUpDown)("numChaff").Value = chaff
        Find(Of NumericUpDown)("numFlare").Value = flare
        Find(Of NumericUpDown)("numIntv").Value = intv
        Find(Of NumericUpDown)("numCycl").Value = cycle
    End Sub

    <Fact>
    Public Sub FirstStartAsksForTheGameFolderAndWritesTheDefaults()
        Assert.Equal(1, Open())
        Assert.False(Find(Of Button)("btnGuardar").Enabled)
        Assert.False(Find(Of Button)("btnBorrar").Enabled)
        AssertAllDefaults()
        Assert.Equal("A: 0 - 0 - 0.25 - 1", Shown())
    End Sub

    <Fact>
    Public Sub StartShowsTheStoredProgramsInBothLists()
        Store()
        Assert.Equal(0, Open())
        ' Programs A to M sit in the first list and N to Z in the second.
        Assert.Equal(Enumerable.Range(0, 13).Select(AddressOf Stored), Find(Of ListBox)("lstProgramList1").Items.Cast(Of String))
        Assert.Equal(Enumerable.Range(13, 13).Select(AddressOf Stored), Find(Of ListBox)("lstProgramList2").Items.Cast(Of String))
        Assert.Equal("A: " & Stored(0), Shown())
        Assert.True(Find(Of Button)("btnGuardar").Enabled)
        Assert.True(Find(Of Button)("btnBorrar").Enabled)
    End Sub

    <Fact>
    Public Sub StepsThroughProgramsAndStopsAtAAndZ()
        Store()
        Open()
        ' Going back from A leaves A shown.
        Click("btnBack")
        Assert.Equal("A: " & Stored(0), Shown())
        Click("btnForward")
        Assert.Equal("B: " & Stored(1), Shown())
        ' Reaching Z from B takes 24 steps, so the extra clicks check that the editor stops at Z.
        For n = 1 To 30
            Click("btnForward")
        Next
        Assert.Equal("Z: " & Stored(25), Shown())
        Click("btnBack")
        Assert.Equal("Y: " & Stored(24), Shown())
    End Sub

    <Fact>
    Public Sub PickingARowShowsThatProgramAndClearsTheOtherList()
        Store()
        Open()
        Find(Of ListBox)("lstProgramList1").SelectedIndex = 3
        Assert.Equal("D: " & Stored(3), Shown())
        ' Index 2 of the second list is program 13 + 2 = 15, which is P.
        Find(Of ListBox)("lstProgramList2").SelectedIndex = 2
        Assert.Equal("P: " & Stored(15), Shown())
        Assert.Equal(-1, Find(Of ListBox)("lstProgramList1").SelectedIndex)
        Find(Of ListBox)("lstProgramList1").SelectedIndex = 0
        Assert.Equal("A: " & Stored(0), Shown())
        Assert.Equal(-1, Find(Of ListBox)("lstProgramList2").SelectedIndex)
    End Sub

    <Fact>
    Public Sub ChoosingTheGameFolderWritesConfigAndResetsThePrograms()
        Store()
        IO.File.Delete(Folder & "/config.txt")
        Assert.Equal(1, Open())
        ' Cancel opens only the folder dialog, and it writes nothing.
        Assert.Equal(1, Click("btnFolder", "Cancel"))
        ' Without the Mods tree the chosen folder is refused: OK in the folder dialog brings a
        ' second dialog. config.txt stays unwritten, the stored programs stay and Save stays
        ' disabled.
        IO.Directory.Delete(Game & "/Mods", True)
        Assert.Equal(2, Click("btnFolder", "OK", "OK"))
        ' The path is restored so the next choice of the same folder is accepted.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Lua))
        Assert.False(IO.File.Exists(Folder & "/config.txt"))
        Assert.Equal(Stored(25), Rows()(25))
        Assert.False(Find(Of Button)("btnGuardar").Enabled)

        Assert.Equal(2, Click("btnFolder", "OK", "OK"))
        Assert.Equal({Game}, IO.File.ReadAllLines(Folder & "/config.txt"))
        AssertAllDefaults()
        Assert.True(Find(Of Button)("btnGuardar").Enabled)
        Assert.True(Find(Of Button)("btnBorrar").Enabled)
    End Sub

    <Fact>
    Public Sub SaveWritesTheShownProgramToBothFiles()
        Store()
        Open()
        ' Index 4 of the second list is program 17, which is R, and its lines are 68 to 71 of
        ' CMdata.txt.
        Find(Of ListBox)("lstProgramList2").SelectedIndex = 4
        SetFields(100, 50, 1.75D, 9)
        Click("btnGuardar")

        Dim data = IO.File.ReadAllLines(Folder & "/CMdata.txt")
        Assert.Equal({"100", "50", "1.75", "9"}, data.Skip(17 * 4).Take(4))
        Assert.Equal("100 - 50 - 1.75 - 9", Rows()(17))
        Assert.Equal(Enumerable.Range(0, 26).Where(Function(p) p <> 17).Select(AddressOf Stored), Rows().Where(Function(r, p) p <> 17))
        Dim params = IO.File.ReadAllText(Lua)
        ' Carriage returns are stripped so the vbLf-joined block matches whatever line ending the
        ' editor writes.
        Assert.Contains("programs['R'][""chaff""] = 100" & vbLf & "programs['R'][""flare""] = 50" & vbLf & "programs['R'][""intv""] = 1.75" & vbLf & "programs['R'][""cycle""] = 9", params.Replace(vbCr, ""))
        ' S is program 18 with chaff 18 as stored, so saving one program rewrites the whole table
        ' from the data.
        Assert.Contains("programs['S'][""chaff""] = 18", params)
        Assert.Contains("ContainerChaffCapacity = 120", params)
        Assert.Contains("Damage = {", params)
        Assert.EndsWith("need_to_be_closed = true", params.TrimEnd())
    End Sub

    <Fact>
    Public Sub DeleteAsksThenResetsOnlyTheShownProgram()
        Store()
        Open()
        Find(Of ListBox)("lstProgramList1").SelectedIndex = 2
        Dim before = IO.File.ReadAllLines(Folder & "/CMdata.txt")
        ' Answering No must leave CMdata.txt as it was and must not create the params file.
        Assert.Equal(1, Click("btnBorrar", "No"))
        Assert.Equal(before, IO.File.ReadAllLines(Folder & "/CMdata.txt"))
        Assert.False(IO.File.Exists(Lua))
        Assert.Equal("C: " & Stored(2), Shown())

        Assert.Equal(1, Click("btnBorrar", "Yes"))
        Assert.Equal("C: 0 - 0 - 0.25 - 1", Shown())
        Dim data = IO.File.ReadAllLines(Folder & "/CMdata.txt")
        Assert.Equal({"0", "0", "0.25", "1"}, data.Skip(2 * 4).Take(4))
        Assert.Equal(before.Take(8).Concat(before.Skip(12)), data.Take(8).Concat(data.Skip(12)))
        Dim params = IO.File.ReadAllText(Lua).Replace(vbCr, "")
        Assert.Contains("programs['C'][""chaff""] = 0" & vbLf & "programs['C'][""flare""] = 0" & vbLf & "programs['C'][""intv""] = 0.25" & vbLf & "programs['C'][""cycle""] = 1", params)
        Assert.Contains("programs['D'][""chaff""] = 3", params)
    End Sub

    <Fact>
    Public Sub InACommaCultureTheParamsFileKeepsADotAndTheDataReadsBack()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' de-DE writes decimals with a comma, so this checks that the culture affects only what is
        ' shown.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Store()
            Open()
            Click("btnForward")
            SetFields(4, 2, 1.25D, 3)
            Click("btnGuardar")
            Dim params = IO.File.ReadAllText(Lua)
            Assert.Contains("programs['A'][""intv""] = 0.25", params)
            Assert.Contains("programs['B'][""intv""] = 1.25", params)
            Dim saved = Rows()
            ' Disposing and reopening makes the editor read CMdata.txt back, so the rows must
            ' parse the same.
            Editor.Dispose()
            Open()
            Assert.Equal(saved, Rows())
            Click("btnForward")
            ' The shown interval is formatted in the current culture, hence "1,25".
            Assert.Equal("B: 4 - 2 - 1,25 - 3", Shown())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub
End Class
