Imports TalleNix.Tool

Public Class ZipTests

    ' Log archiving (logging.aspx.vb) writes the logs into a zip; update/import (Globals.ExtractFiles)
    ' reads entries back through FileTable and ExtractFile. Unregistered, NetZIP may store an entry as
    ' .gif and may extract it as .txt: the name's stem and the content survive either way.
    <Fact>
    Public Sub LogsWrittenToZipAreReadBack()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim outDir As String = Path.Combine(dir, "out")
        Directory.CreateDirectory(outDir)
        File.WriteAllText(Path.Combine(dir, "a.log"), "first log")
        File.WriteAllText(Path.Combine(dir, "b.log"), "second log")
        Dim zipPath As String = Path.Combine(dir, "logs.zip")

        Dim zip As New NetZIP
        zip.CreateFile(zipPath, True)
        zip.OpenFile(zipPath)
        Assert.True(zip.AddFile(Path.Combine(dir, "a.log")))
        Assert.True(zip.AddFile(Path.Combine(dir, "b.log")))
        zip.CloseFile()
        zip.Dispose()

        Dim rd As New NetZIP
        rd.OpenFile(zipPath)
        Dim names As New List(Of String)
        For Each fileEntry As DictionaryEntry In rd.FileTable
            Dim fp As NetZIP.FileProperty = CType(fileEntry.Value, NetZIP.FileProperty)
            Assert.False(fp.IsDirectory)
            Assert.Equal(fileEntry.Key, fp.GetName)
            names.Add(fp.GetName)
        Next
        names.Sort()
        Assert.Equal(2, names.Count)
        For Each stem As String In New String() {"a", "b"}
            Dim name As String = names(If(stem = "a", 0, 1))
            Assert.Contains(name, New String() {stem & ".log", stem & ".gif"})
            Assert.True(rd.ExtractFile(name, outDir, True))
            Dim got As String() = Directory.GetFiles(outDir, stem & ".*")
            Assert.Equal(1, got.Length)
            Assert.Contains(Path.GetFileName(got(0)), New String() {name, stem & ".txt"})
            Assert.Equal(If(stem = "a", "first log", "second log"), File.ReadAllText(got(0)))
        Next
        rd.CloseFile()
        Directory.Delete(dir, True)
    End Sub

End Class
