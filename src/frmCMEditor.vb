''' <summary>
''' Editor for the 26 lettered dispenser programs. Values live in CMdata.txt next to the app and are
''' written out to the game's AN_ALE40V_params.lua.
''' </summary>
Public Class frmCMEditor
    ''' <summary>
    ''' i is the row index shared by every loop over the 26 programs, and j is the column index used
    ''' while reading CMdata.txt; both are reused across methods.
    ''' </summary>
    Dim i As Integer = 0
    Dim j As Integer = 0
    ''' <summary>
    ''' k is the index, 0 to 25, of the program currently shown in the editor controls. Save,
    ''' delete, navigation and list selection all read or set it.
    ''' </summary>
    Dim k As Integer = 0
    ''' <summary>
    ''' Maps a program index to its letter (0 is A, 25 is Z). The letter is used for the label and
    ''' as the Lua table key.
    ''' </summary>
    Dim ABC As String() = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}
    Dim TextLNG(25) As String
    ''' <summary>
    ''' One row per program. Columns 0 to 3 hold chaff, flare, interval and cycle, matching the Lua
    ''' keys written in CrearArchivoCMLua, so 104 values make up the four-line-per-program layout of
    ''' CMdata.txt.
    ''' </summary>
    Dim CMValues(25, 3) As Double
    Dim RutaArchivotxt As String
    Dim RutaArchivolua As String
    Dim RutaArchivoconfig As String
    Dim RutaArchivoLng As String
    Public RutaMainFolder As String
    ''' <summary>
    ''' Captured from the current culture so that the default interval written by
    ''' CrearArchivoCMTxtInicio parses back under the same culture when lines are converted to
    ''' Double.
    ''' </summary>
    Public SeparadorDecimal As String

    ''' <summary>
    ''' Config is read first so RutaArchivolua is set before LeerArchivoCMTxt puts it in the
    ''' tooltip. Data is then loaded and listed, and program A is shown, which matches k's initial
    ''' value of 0.
    ''' </summary>
    Private Sub frmCMEditor_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SeparadorDecimal = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
        LeerArchivoCONFIGTxt()
        LeerArchivoCMTxt()
        MostrarListadoProgramas()
        j = 0
        lblProgram.Text = ABC(0)
        numChaff.Value = CMValues(0, 0)
        numFlare.Value = CMValues(0, 1)
        numIntv.Value = CMValues(0, 2)
        numCycl.Value = CMValues(0, 3)
    End Sub

    Public Sub LeerArchivoCONFIGTxt()
        RutaArchivoconfig = System.Windows.Forms.Application.StartupPath
        If System.IO.File.Exists(RutaArchivoconfig & "\config.txt") Then
            Dim ArchivoConfig As IO.StreamReader
            Dim F1 As New IO.FileStream(RutaArchivoconfig & "\config.txt", IO.FileMode.Open, IO.FileAccess.Read)
            ArchivoConfig = New IO.StreamReader(F1)
            ArchivoConfig.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            ' Every line overwrites RutaMainFolder, so the last line of config.txt is the one
            ' kept.
            While ArchivoConfig.Peek() > -1
                RutaMainFolder = ArchivoConfig.ReadLine
            End While
            ArchivoConfig.Close()
            ' VB compares Nothing equal to "", so an empty config file also disables saving and
            ' deleting.
            If RutaMainFolder = "" Then
                btnGuardar.Enabled = False
                btnBorrar.Enabled = False
            Else
                ' Save and delete are enabled only once a folder is known, because
                ' CrearArchivoCMLua writes to this derived path.
                RutaArchivolua = RutaMainFolder & "\Mods\aircrafts\A-10C\Cockpit\Scripts\AN_ALE40V\device\AN_ALE40V_params.lua"
                ToolTip1.SetToolTip(btnFolder, RutaArchivolua)
                btnGuardar.Enabled = True
                btnBorrar.Enabled = True
            End If
        Else
            btnGuardar.Enabled = False
            btnBorrar.Enabled = False
            MsgBox("If it's the first time the application is running, please select the path to the Main Directory of the game")
        End If

    End Sub

    ''' <summary>
    ''' Lines fill CMValues row by row, four per program; for example the fifth line goes to
    ''' CMValues(1, 0). If the file is absent, defaults are created, and that call comes back here
    ''' to read them.
    ''' </summary>
    Public Sub LeerArchivoCMTxt()
        ToolTip1.SetToolTip(btnFolder, RutaArchivolua)
        RutaArchivotxt = System.Windows.Forms.Application.StartupPath
        If System.IO.File.Exists(RutaArchivotxt & "\CMdata.txt") Then
            Dim ArchivoCM As IO.StreamReader
            Dim F1 As New IO.FileStream(RutaArchivotxt & "\CMdata.txt", IO.FileMode.Open, IO.FileAccess.Read)
            ArchivoCM = New IO.StreamReader(F1)
            ArchivoCM.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            i = 0
            j = 0
            While ArchivoCM.Peek() > -1
                ' The string line is converted to Double implicitly using the current culture, so
                ' text written by ToString under the same culture round-trips.
                CMValues(i, j) = ArchivoCM.ReadLine
                j += 1
                If j = 4 Then
                    i += 1
                    j = 0
                End If
            End While
            ArchivoCM.Close()
        Else
            CrearArchivoCMTxtInicio()
        End If
    End Sub

    ''' <summary>
    ''' Writes 26 default programs: 0 chaff, 0 flare, a 0.25 interval written with the culture
    ''' separator, and 1 cycle. It relies on RutaArchivotxt having been set by LeerArchivoCMTxt.
    ''' </summary>
    Public Sub CrearArchivoCMTxtInicio()
        Dim ArchivoCM As IO.StreamWriter
        Dim F1 As New IO.FileStream(RutaArchivotxt & "\CMdata.txt", IO.FileMode.Create, IO.FileAccess.Write)
        ArchivoCM = New IO.StreamWriter(F1)
        ' The stream was just created empty, so seeking to the end leaves writing at position 0.
        ArchivoCM.BaseStream.Seek(0, IO.SeekOrigin.End)
        For i = 0 To 25
            ArchivoCM.WriteLine("0")
            ArchivoCM.WriteLine("0")
            ArchivoCM.WriteLine("0" & SeparadorDecimal & "25")
            ArchivoCM.WriteLine("1")
        Next
        ArchivoCM.Close()
        ' The recursion ends because CMdata.txt now exists, so LeerArchivoCMTxt takes its reading
        ' branch.
        LeerArchivoCMTxt()
        MostrarListadoProgramas()
    End Sub

    ''' <summary>
    ''' Commits the controls into row k, rewrites both files, and re-reads the text file so CMValues
    ''' holds the values as parsed back. The list is then refreshed.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardar.Click
        CMValues(k, 0) = CDbl(numChaff.Value)
        CMValues(k, 1) = CDbl(numFlare.Value)
        CMValues(k, 2) = CDbl(numIntv.Value)
        CMValues(k, 3) = CDbl(numCycl.Value)
        CrearArchivoCMTxt()
        CrearArchivoCMLua()
        LeerArchivoCMTxt()
        MostrarListadoProgramas()
    End Sub

    Private Sub btnBorrar_Click(sender As System.Object, e As System.EventArgs) Handles btnBorrar.Click
        Dim CMdelete As DialogResult
        ' Button2 makes No the default answer.
        CMdelete = MessageBox.Show("Do you want to delete this program?", "Quick CM Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If CMdelete = DialogResult.Yes Then
            numChaff.Value = 0
            numFlare.Value = 0
            ' The interval resets to the control's Minimum rather than the 0.25 used in a freshly
            ' created CMdata.txt.
            numIntv.Value = numIntv.Minimum
            numCycl.Value = 1
            CMValues(k, 0) = 0
            CMValues(k, 1) = 0
            CMValues(k, 2) = numIntv.Minimum
            CMValues(k, 3) = 1

            CrearArchivoCMTxt()
            CrearArchivoCMLua()
            LeerArchivoCMTxt()
            MostrarListadoProgramas()
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen folder as a single line, then calls CrearArchivoCMTxtInicio, so selecting
    ''' a folder replaces all stored programs with defaults.
    ''' </summary>
    Public Sub CrearArchivoCONFIGTxt()
        Dim ArchivoConfig As IO.StreamWriter
        Dim F1 As New IO.FileStream(RutaArchivoconfig & "\config.txt", IO.FileMode.Create, IO.FileAccess.Write)
        ArchivoConfig = New IO.StreamWriter(F1)
        ArchivoConfig.BaseStream.Seek(0, IO.SeekOrigin.End)
        ArchivoConfig.WriteLine(RutaMainFolder)
        ArchivoConfig.Close()
        CrearArchivoCMTxtInicio()
    End Sub

    ''' <summary>
    ''' Same 104-line layout that LeerArchivoCMTxt expects. ToString formats with the current
    ''' culture, matching the implicit conversion on read.
    ''' </summary>
    Public Sub CrearArchivoCMTxt()
        Dim ArchivoCM As IO.StreamWriter
        Dim F1 As New IO.FileStream(RutaArchivotxt & "\CMdata.txt", IO.FileMode.Create, IO.FileAccess.Write)
        ArchivoCM = New IO.StreamWriter(F1)
        ArchivoCM.BaseStream.Seek(0, IO.SeekOrigin.End)
        For i = 0 To 25

            ArchivoCM.WriteLine(CMValues(i, 0).ToString)
            ArchivoCM.WriteLine(CMValues(i, 1).ToString)
            ArchivoCM.WriteLine(CMValues(i, 2).ToString)
            ArchivoCM.WriteLine(CMValues(i, 3).ToString)

        Next
        ArchivoCM.Close()
    End Sub

    Public Sub CrearArchivoCMLua()

        ' Append False overwrites the whole file. Encoding.Default is the system's ANSI code page.
        Dim ArchivoLua As New System.IO.StreamWriter(RutaArchivolua, False, System.Text.Encoding.Default)
        ArchivoLua.BaseStream.Seek(0, IO.SeekOrigin.End)
        ArchivoLua.WriteLine("local gettext = require(""i_18n"")")
        ArchivoLua.WriteLine("_ = gettext.translate" & vbNewLine & vbNewLine)
        ArchivoLua.WriteLine("programs = {}" & vbNewLine & vbNewLine)
        For i = 0 To 25
            ArchivoLua.WriteLine("programs['" & ABC(i) & "'] = {}")
            ArchivoLua.WriteLine("programs['" & ABC(i) & "'][""chaff""] = " & CMValues(i, 0))
            ArchivoLua.WriteLine("programs['" & ABC(i) & "'][""flare""] = " & CMValues(i, 1))
            ' Only the interval has commas turned into dots, as Lua number literals need a dot.
            ' For example, 0,25 under a comma culture becomes 0.25.
            ArchivoLua.WriteLine("programs['" & ABC(i) & "'][""intv""] = " & CMValues(i, 2).ToString.Replace(",", "."))
            ArchivoLua.WriteLine("programs['" & ABC(i) & "'][""cycle""] = " & CMValues(i, 3))
            ' WriteLine of vbNewLine emits two line breaks, leaving a blank line between program
            ' blocks.
            ArchivoLua.WriteLine(vbNewLine)
        Next
        ' Everything from here on is fixed text that does not depend on CMValues.
        ArchivoLua.WriteLine(vbNewLine & "ContainerChaffCapacity = 120")
        ArchivoLua.WriteLine(vbNewLine & "ContainerFlareCapacity = 60")
        ArchivoLua.WriteLine(vbNewLine & "NumberOfContiners      = 4")
        ArchivoLua.WriteLine(vbNewLine & "AN_ALE_40V_FAILURE_TOTAL = 0")
        ArchivoLua.WriteLine("AN_ALE_40V_FAILURE_CONTAINER_LEFT_WING" & vbTab & " = 1")
        ArchivoLua.WriteLine("AN_ALE_40V_FAILURE_CONTAINER_LEFT_GEAR" & vbTab & " = 2")
        ArchivoLua.WriteLine("AN_ALE_40V_FAILURE_CONTAINER_RIGHT_GEAR = 3")
        ArchivoLua.WriteLine("AN_ALE_40V_FAILURE_CONTAINER_RIGHT_WING = 4")
        ArchivoLua.WriteLine(vbNewLine & "Damage = {" & vbTab & "{Failure = AN_ALE_40V_FAILURE_TOTAL, " & "Failure_name = ""AN_ALE_40V_FAILURE_TOTAL"", Failure_editor_name = _(""AN/ALE-40(V) total failure""), " & " Element = 10, Integrity_Treshold = 0.5, work_time_to_fail_probability = 0.5, work_time_to_fail = 3600*300},")
        ArchivoLua.WriteLine("        {Failure = AN_ALE_40V_FAILURE_CONTAINER_LEFT_WING, " & "Failure_name = ""AN_ALE_40V_FAILURE_CONTAINER_LEFT_WING"", Failure_editor_name = _(""AN/ALE-40(V) left wing container failure""), " & " Element = 23, Integrity_Treshold = 0.75, work_time_to_fail_probability = 0.5, work_time_to_fail = 3600*300},")
        ArchivoLua.WriteLine("        {Failure = AN_ALE_40V_FAILURE_CONTAINER_LEFT_GEAR, " & "Failure_name = ""AN_ALE_40V_FAILURE_CONTAINER_LEFT_GEAR"", Failure_editor_name = _(""AN/ALE-40(V) left gear container failure""), " & " Element = 15, Integrity_Treshold = 0.75, work_time_to_fail_probability = 0.5, work_time_to_fail = 3600*300},")
        ArchivoLua.WriteLine("        {Failure = AN_ALE_40V_FAILURE_CONTAINER_RIGHT_GEAR, " & "Failure_name = ""AN_ALE_40V_FAILURE_CONTAINER_RIGHT_GEAR"", Failure_editor_name = _(""AN/ALE-40(V) right gear container failure""), " & " Element = 16, Integrity_Treshold = 0.75, work_time_to_fail_probability = 0.5, work_time_to_fail = 3600*300},")
        ArchivoLua.WriteLine("        {Failure = AN_ALE_40V_FAILURE_CONTAINER_RIGHT_WING, " & "Failure_name = ""AN_ALE_40V_FAILURE_CONTAINER_RIGHT_WING"", Failure_editor_name = _(""AN/ALE-40(V) right wing container failure""), " & " Element = 24, Integrity_Treshold = 0.75, work_time_to_fail_probability = 0.5, work_time_to_fail = 3600*300},")
        ArchivoLua.WriteLine("}")
        ArchivoLua.WriteLine(vbNewLine & "need_to_be_closed = true")
        ArchivoLua.Close()

    End Sub

    ''' <summary>
    ''' Rows 0 to 12 (A to M) go to the first list and rows 13 to 25 (N to Z) to the second, so a
    ''' list index plus its offset gives k. Items read "chaff - flare - interval - cycle".
    ''' </summary>
    Public Sub MostrarListadoProgramas()
        lstProgramList1.Items.Clear()
        lstProgramList2.Items.Clear()
        For i = 0 To 12
            lstProgramList1.Items.Add(CMValues(i, 0).ToString & " - " & CMValues(i, 1).ToString & " - " & CMValues(i, 2).ToString & " - " & CMValues(i, 3).ToString)
        Next
        For i = 13 To 25
            lstProgramList2.Items.Add(CMValues(i, 0).ToString & " - " & CMValues(i, 1).ToString & " - " & CMValues(i, 2).ToString & " - " & CMValues(i, 3).ToString)
        Next
    End Sub
    ''' <summary>
    ''' Assigning a value outside a NumericUpDown's Minimum and Maximum throws
    ''' ArgumentOutOfRangeException, so stored values must fit the controls' ranges.
    ''' </summary>
    Public Sub CargarProgramaCM()
        numChaff.Value = CMValues(k, 0)
        numFlare.Value = CMValues(k, 1)
        numIntv.Value = CMValues(k, 2)
        numCycl.Value = CMValues(k, 3)

    End Sub
    Private Sub btnForward_Click(sender As Object, e As System.EventArgs) Handles btnForward.Click
        ' Stops at Z; the list selections are not updated by navigation.
        If k = 25 Then Exit Sub
        k += 1
        lblProgram.Text = ABC(k)
        CargarProgramaCM()

    End Sub

    Private Sub btnBack_Click(sender As Object, e As System.EventArgs) Handles btnBack.Click
        ' Stops at A.
        If k = 0 Then Exit Sub
        k -= 1
        lblProgram.Text = ABC(k)
        CargarProgramaCM()

    End Sub

    Private Sub btnFolder_Click(sender As System.Object, e As System.EventArgs) Handles btnFolder.Click
        Dim userdialog As New FolderBrowserDialog()
        With userdialog
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = "c:\"
            .Description = "Select the Main Folder of the Game"

            If .ShowDialog() = DialogResult.OK Then
                ' The folder is accepted only if the device subfolder exists beneath it; otherwise
                ' nothing is stored.
                If Not IO.Directory.Exists(.SelectedPath & "\Mods\aircrafts\A-10C\Cockpit\Scripts\AN_ALE40V\device") Then
                    MsgBox("The selected folder is not the Main Folder of the game")
                    Exit Sub
                End If
                RutaMainFolder = .SelectedPath
                btnGuardar.Enabled = True
                btnBorrar.Enabled = True
                MsgBox("Game path configured succesfully")
                ToolTip1.SetToolTip(btnFolder, RutaMainFolder & "\Mods\aircrafts\A-10C\Cockpit\Scripts\AN_ALE40V\device\AN_ALE40V_params.lua")
                ' The config is written (which also resets the program data) and then re-read, so
                ' RutaArchivolua and the tooltip come from the saved file.
                CrearArchivoCONFIGTxt()
                LeerArchivoCONFIGTxt()
            End If
        End With
    End Sub

    Private Sub lstProgramList2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstProgramList2.SelectedIndexChanged
        ' Clearing this list from the other handler raises this event with -1, and this guard
        ' stops that from changing k.
        If lstProgramList2.SelectedIndex = -1 Then Exit Sub
        lstProgramList1.SelectedIndex = -1
        ' The second list starts at program 13, so index 0 gives k = 13, shown as N.
        k = lstProgramList2.SelectedIndex + 13
        lblProgram.Text = ABC(k)
        CargarProgramaCM()
    End Sub



    Private Sub lstProgramList1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstProgramList1.SelectedIndexChanged
        ' Guards against the -1 raised when the other list's handler clears this one.
        If lstProgramList1.SelectedIndex = -1 Then Exit Sub
        lstProgramList2.SelectedIndex = -1
        ' The first list's index maps directly to the program index.
        k = lstProgramList1.SelectedIndex
        lblProgram.Text = ABC(k)
        CargarProgramaCM()
    End Sub
End Class
