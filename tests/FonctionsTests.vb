''' <summary>
''' Round-trips GetValeurINI and SetValeurINI on a random temp file that the Finally deletes.
''' Reading before the file exists gives an empty string. The writes then show a new section
''' appended at the end, a new key inserted inside an earlier section ahead of the next header, and
''' an existing key replaced in place.
''' </summary>
Public Class FonctionsTests

    <Fact>
    Public Sub CfgIniReadsEmptyForWhatIsMissingAndWritesSectionsAndKeys()
        Dim sIni As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Try
            Assert.Equal("", GetValeurINI(sIni, "BOB", "LOGIN"))
            SetValeurINI(sIni, "BOB", "LOGIN", "bob")
            SetValeurINI(sIni, "ALICE", "LOGIN", "alice")
            SetValeurINI(sIni, "BOB", "AUTOSTART", "1")
            SetValeurINI(sIni, "BOB", "AUTOSTART", "0")
            Assert.Equal({"[BOB]", "LOGIN=bob", "AUTOSTART=0", "[ALICE]", "LOGIN=alice"}, File.ReadAllLines(sIni))
            Assert.Equal({"bob", "alice", "0"}, {GetValeurINI(sIni, "BOB", "LOGIN"), GetValeurINI(sIni, "ALICE", "LOGIN"), GetValeurINI(sIni, "BOB", "AUTOSTART")})
            Assert.Equal({"", ""}, {GetValeurINI(sIni, "ALICE", "AUTOSTART"), GetValeurINI(sIni, "GLOBAL", "LOGIN")})
        Finally
            File.Delete(sIni)
        End Try
    End Sub

End Class
