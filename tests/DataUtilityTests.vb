Imports System.IO
Imports Xunit
Imports DataUtility

''' <summary>
''' Each test builds its own data or temporary folder, so the tests share no state.
''' </summary>
Public Class DataUtilityTests
    <Fact>
    Public Sub RowValuesBecomeStrings()
        Dim tb As New DataTable
        tb.Columns.Add("a", GetType(String))
        tb.Columns.Add("b", GetType(Boolean))
        tb.Columns.Add("c", GetType(Integer))
        tb.Columns.Add("d", GetType(Double))
        Dim row As DataRow = tb.Rows.Add("x", True, 7, 1.5)
        ' String, Boolean and Integer cells come back as their text ("True", "7"). The Double cell
        ' is expected as Nothing, so changing which types convert breaks this line.
        Assert.Equal(New String() {"x", "True", "7", Nothing}, ExtractData.getAllValueFromRow(row))
    End Sub

    <Fact>
    Public Sub GridRowValuesBecomeStrings()
        Dim grid As New DataGridView
        grid.Columns.Add("a", "a") : grid.Columns.Add("b", "b") : grid.Columns.Add("c", "c") : grid.Columns.Add("d", "d")
        grid.Rows.Add("x", CShort(3), CByte(9), Nothing)
        ' Short and Byte cells become "3" and "9", an empty cell stays Nothing rather than "", and
        ' a Nothing row gives Nothing.
        Assert.Equal(New String() {"x", "3", "9", Nothing}, ExtractData.getAllValueFromRow(grid.Rows(0)))
        Assert.Null(ExtractData.getAllValueFromRow(CType(Nothing, DataGridViewRow)))
    End Sub

    <Fact>
    Public Sub SubArrayAndSwapKeepTheirRules()
        Dim data As Object() = {"a", "b", "c", "d"}
        ' The arguments are start index and count: 1 and 3 take b, c, d, while 1 and 5 would run
        ' past the four items and give Nothing.
        Assert.Equal(New String() {"b", "c", "d"}, ExtractData.getSubObjectString(data, 1, 3))
        Assert.Null(ExtractData.getSubObjectString(data, 1, 5))
        ' The text is cut into groups of the given size and their order is reversed, so A1 B2 C3
        ' becomes C3 B2 A1; a length of 3 leaves a partial group and gives Nothing.
        Assert.Equal("C3B2A1", ExtractData.swapStringData("A1B2C3", 2))
        Assert.Null(ExtractData.swapStringData("A1B", 2))
    End Sub

    <Fact>
    Public Sub ResourceIsExportedToFile()
        Dim asm = GetType(DataTable).Assembly
        Dim ext As New ExtractData
        Dim full As String = asm.GetManifestResourceNames()(0)
        ' The name list drops the given prefix and its dot, so "System.Data.X" is expected as "X".
        Assert.Equal(full.Substring("System.Data.".Length), ext.GetAllResourcesName(asm, "System.Data")(0))
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)
        Directory.CreateDirectory(dir)
        Try
            Dim target As String = Path.Combine(dir, "res.bin")
            ' The written file must match the resource stream's length. An unknown name gives
            ' fileNotPresent and leaves errorDataMessage Nothing, while a target in a missing
            ' folder gives fileNotCreated and sets it, so no folder is created.
            Assert.Equal(ExtractData.EsportaRisorsaFromProjectMessage.fileCreated, ext.EsportaRisorsaFromProject(asm, full, target))
            Assert.Equal(asm.GetManifestResourceStream(full).Length, New FileInfo(target).Length)
            Assert.Equal(ExtractData.EsportaRisorsaFromProjectMessage.fileNotPresent, ext.EsportaRisorsaFromProject(asm, "none", target))
            Assert.Null(ext.errorDataMessage)
            Assert.Equal(ExtractData.EsportaRisorsaFromProjectMessage.fileNotCreated, ext.EsportaRisorsaFromProject(asm, full, Path.Combine(dir, "no", "res.bin")))
            Assert.NotNull(ext.errorDataMessage)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub Md5HashesTextAndJoinedParts()
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", GenerateData.getMD5("abc"))
        ' The Object() overload joins its parts, with Nothing adding no text, so "a", Nothing,
        ' "bc" hashes like "abc", whose lowercase hex digest is pinned above.
        Assert.Equal(GenerateData.getMD5("abc"), GenerateData.getMD5(New Object() {"a", Nothing, "bc"}))
        Assert.Matches("^[0-9a-f]{32}$", GenerateData.getMD5())
    End Sub

    <Fact>
    Public Sub IncrementsAndTypedCopyKeepEveryRow()
        Assert.Empty(GenerateData.getValueInc(0))
        Dim inc As String() = GenerateData.getValueInc(300)
        ' Numbers are padded to at least two digits, not to the width of the count: 0 is "00", 9
        ' is "09" and 299 stays "299".
        Assert.Equal({"00", "09", "10", "299"}, {inc(0), inc(9), inc(10), inc(299)})
        ' an empty cell and text that is no number stay empty in the Integer column
        Dim tb As New DataTable
        tb.Columns.Add("n")
        tb.Rows.Add("7") : tb.Rows.Add(DBNull.Value) : tb.Rows.Add("x")
        Dim typed As DataTable = GenerateData.convertColumnType(tb, New Type() {GetType(Integer)})
        Assert.Equal(New Object() {7, DBNull.Value, DBNull.Value}, typed.Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToArray)
    End Sub

    <Fact>
    Public Sub AlignmentPadsOrCuts()
        Assert.Equal("   ab", GenerateData.alignmentDataString("ab", 5, GenerateData.AlignmentString.right))
        Assert.Equal("ab   ", GenerateData.alignmentDataString("ab", 5, GenerateData.AlignmentString.left))
        ' gap 3: 1.5 rounds to even, so 2 spaces before and 1 after
        Assert.Equal("  ab ", GenerateData.alignmentDataString("ab", 5, GenerateData.AlignmentString.center))
        ' Text longer than the width is cut to it, keeping the first characters.
        Assert.Equal("abc", GenerateData.alignmentDataString("abcdef", 3, GenerateData.AlignmentString.left))
        Assert.Null(GenerateData.alignmentDataString(Nothing, 3, GenerateData.AlignmentString.left))
    End Sub

    <Fact>
    Public Sub HexTextConvertsAndChecks()
        Assert.Equal(New Byte() {&HA, &HFF}, GenerateData.convertHexStringDataByte("0aFF"))
        Assert.Null(GenerateData.convertHexStringDataByte("0aF"))
        ' Odd length returns Nothing, but a non-hex pair throws FormatException, so the two kinds
        ' of bad input fail differently.
        Assert.Throws(Of FormatException)(Function() GenerateData.convertHexStringDataByte("zz"))
        Assert.Equal("AB", GenerateData.convertHexStringDataString("4142"))
        Assert.True(GenerateData.checkHexData("0aFF"))
        Assert.False(GenerateData.checkHexData("0g"))
        ' A valid string needs hex digits in either case and an even length: "0g" fails on the
        ' digit, "abc" on the length.
        Assert.False(GenerateData.checkHexData("abc"))
        ' Bytes are XORed pairwise, so 0F xor FF is F0 and 01 xor 01 is 00; arrays of unequal
        ' length give Nothing.
        Assert.Equal(New Byte() {&HF0, 0}, GenerateData.xorOperation(New Byte() {&HF, 1}, New Byte() {&HFF, 1}))
        Assert.Null(GenerateData.xorOperation(New Byte() {1}, New Byte() {1, 2}))
    End Sub

    <Fact>
    Public Sub FileUtilityWorksOnAFolder()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)
        Try
            Assert.Null(FileUtility.getAllFiles(dir))
            Assert.Equal(FileUtility.CreateDirectoryMessage.DirectoryCreated, FileUtility.createDirectory(dir))
            Assert.Equal(FileUtility.CreateDirectoryMessage.DirectoryAlreadyExist, FileUtility.createDirectory(dir))
            Assert.True(FileUtility.isExistDirectory(dir))
            Dim a As String = Path.Combine(dir, "a.txt"), b As String = Path.Combine(dir, "b.dat")
            File.WriteAllText(a, "1")
            Assert.Equal(FileUtility.isExistFileMessage.filePreset, FileUtility.isExistFile(a))
            Assert.Equal(FileUtility.isExistFileMessage.pathDbFileError, FileUtility.isExistFile(b))
            FileUtility.copyFile(a, b, False)
            ' With overwrite False, a second copy to an existing target throws IOException; with
            ' True it replaces the target.
            Assert.Throws(Of IOException)(Sub() FileUtility.copyFile(a, b, False))
            FileUtility.copyFile(a, b, True)
            ' Only bare file names come back, not full paths, and they are sorted before
            ' comparing.
            Dim all As String() = FileUtility.getAllFiles(dir)
            Array.Sort(all)
            Assert.Equal(New String() {"a.txt", "b.dat"}, all)
            Dim f As New Filter
            f.addExtension("*.txt")
            Assert.Equal(New String() {"a.txt"}, FileUtility.getAllFiles(dir, f))
            f.addName("A")
            ' Once the name "A" is added next to "*.txt", no file passes and the result is
            ' Nothing, not an empty array.
            Assert.Null(FileUtility.getAllFiles(dir, f))
        Finally
            If Directory.Exists(dir) Then Directory.Delete(dir, True)
        End Try
    End Sub
End Class
