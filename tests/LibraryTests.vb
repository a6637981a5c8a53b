' Jobs 8 to 14 through the helper library's public calls, then the rules they rest on.
Public Class LibraryTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh random file per test instance; the XML test reuses this same path, so Dispose
    ''' removes it too.
    ''' </summary>
    Private ReadOnly iniPath As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".ini")
    ''' <summary>
    ''' Field initializers run before New writes the file, so this object is created while the file
    ''' does not yet exist.
    ''' </summary>
    Private ReadOnly ini As New IniFile(iniPath)

    Public Sub New()
        ' The final empty string ends the file with a line feed; "Name = Value " carries spaces
        ' that the reading test expects trimmed, and Bad has only two of the six date parts.
        File.WriteAllText(iniPath, String.Join(vbLf, "[Main]", "; a comment", "Name = Value ", "Count=42",
            "When=2020,03,07,14,05,09", "Bad=2020,03", "[Other]", "Key=1", ""))
    End Sub

    <Fact>
    Public Sub IniFileReadsValues()
        Assert.Equal("Value", ini("Main", "Name"))
        ' The third argument is returned when the key is absent.
        Assert.Equal("dflt", ini("Main", "Missing", "dflt"))
        Assert.Equal(42, ini.get_KeyInt("Main", "Count"))
        Assert.Equal(New DateTime(2020, 3, 7, 14, 5, 9), ini.get_KeyDate("Main", "When"))
    End Sub

    <Fact>
    Public Sub IniFileWritesValues()
        ini("New", "Name") = "Text"
        ini.set_KeyInt("New", "Count", 7)
        ini.set_KeyDate("Main", "When", New DateTime(2021, 12, 31, 23, 59, 58))
        ' A second object reads the file again, so the writes must reach disk; the last assert
        ' shows that untouched keys survive.
        Dim again As New IniFile(iniPath)
        Assert.Equal("Text", again("New", "Name"))
        Assert.Equal(7, again.get_KeyInt("New", "Count"))
        Assert.Equal("2021,12,31,23,59,58", again("Main", "When"))
        Assert.Equal("Value", again("Main", "Name"))
    End Sub

    <Fact>
    Public Sub IniFileListsTheKeysOfASection()
        ' Keys come back in file order, and the comment line is not a key.
        Assert.Equal({"Name", "Count", "When", "Bad"}, ini.GetKeys("Main").Cast(Of String)())
    End Sub

    <Fact>
    Public Sub IniFileRemovesAKeyOrASection()
        ini.RemoveKey("Main", "Count")
        ini.RemoveApplication("Other")
        Assert.Equal({"Name", "When", "Bad"}, ini.GetKeys("Main").Cast(Of String)())
        ' A removed section yields an empty collection, which Assert.Empty needs in order to pass.
        Assert.Empty(ini.GetKeys("Other"))
    End Sub

    <Fact>
    Public Sub IniFileRulesForMissingAndBadValues()
        Assert.Equal(5, ini.get_KeyInt("Main", "Missing", 5))
        ' A missing key with no default fails the conversion to Integer instead of returning zero.
        Assert.Throws(Of InvalidCastException)(Function() ini.get_KeyInt("Main", "Missing"))
        ' A value with too few parts gives DateTime.MinValue instead of throwing.
        Assert.Equal(DateTime.MinValue, ini.get_KeyDate("Main", "Bad"))
        ' The date default is given in the stored comma-separated form.
        Assert.Equal(New DateTime(2001, 2, 3, 4, 5, 6), ini.get_KeyDate("Main", "Missing", "2001,2,3,4,5,6"))
    End Sub

    <Fact>
    Public Sub ObvitecXmlRaisesEachCompleteFileEntry()
        ' Only a and d carry both path and PathCache; b lacks PathCache and c lacks path, so
        ' neither raises the event.
        File.WriteAllText(iniPath, "<list><file><path>a.exe</path><PathCache>a.ico</PathCache></file>" &
            "<file><path>b.exe</path></file><file><PathCache>c.ico</PathCache></file>" &
            "<file><path>d.exe</path><PathCache>d.ico</PathCache></file></list>")
        Dim found As New List(Of String)
        Dim xml As New CObvitecXml()
        ' Pairs are recorded in the order the event is raised.
        AddHandler xml.FileElement, Sub(exePath, iconPath) found.Add(exePath & "|" & iconPath)
        xml.Read(iniPath)
        Assert.Equal({"a.exe|a.ico", "d.exe|d.ico"}, found)
    End Sub

    <Fact>
    Public Sub GenericsValueHelpers()
        Dim a As Integer = 1, b As Integer = 2
        Generics.Swap(a, b)
        Assert.Equal({2, 1}, {a, b})
        Assert.Equal("no", Generics.IIf(False, "yes", "no"))
        ' Choose counts from zero, so index 1 picks "b".
        Assert.Equal("b", Generics.Choose(1, Generics.NewArray("a", "b", "c")))
        Assert.Equal(1, Generics.Min(3, 1, 2))
        Assert.Equal(3, Generics.Max(1, 3, 2))
        Assert.True(Generics.InRange(3, 1, 5))
    End Sub

    <Fact>
    Public Sub GenericsValueRulesAtTheEdges()
        ' An index past either end returns Nothing instead of throwing.
        Assert.Null(Generics.Choose(3, {"a", "b", "c"}))
        Assert.Null(Generics.Choose(-1, {"a", "b", "c"}))
        ' 1.0 and 1.00 are equal but print apart: on ties the earliest value is kept.
        Assert.Equal("1.0", Generics.Min(1.0D, 1.00D).ToString(Globalization.CultureInfo.InvariantCulture))
        Assert.Equal("1.0", Generics.Max(1.0D, 1.00D).ToString(Globalization.CultureInfo.InvariantCulture))
        ' Both bounds are inclusive: 1 and 5 are in range, 0 and 6 are not.
        Assert.Equal({True, True, False, False}, {Generics.InRange(1, 1, 5), Generics.InRange(5, 1, 5),
            Generics.InRange(0, 1, 5), Generics.InRange(6, 1, 5)})
    End Sub

    <Fact>
    Public Sub GenericsLookUpsWithADefault()
        Dim table As New Hashtable From {{"k", 4}}
        Dim dict As New Dictionary(Of String, String) From {{"k", "v"}}
        ' The same helper serves a plain Hashtable and a generic Dictionary.
        Assert.Equal({4, 9}, {Generics.GetDictionaryValue(table, "k", 9), Generics.GetDictionaryValue(table, "missing", 9)})
        Assert.Equal({"v", "x"}, {Generics.GetDictionaryValue(dict, "k", "x"), Generics.GetDictionaryValue(dict, "missing", "x")})
        Assert.Equal("s", Generics.Nvl("s", "d"))
        Assert.Equal(3, Generics.Nvl(CObj(3), CObj(8)))
        ' The string "12" is converted to the Integer 12.
        Assert.Equal(12, Generics.Nvl(Of Integer)("12", 0))
    End Sub

    <Fact>
    Public Sub GenericsNvlTreatsEmptyNothingAndDBNullAsMissing()
        Assert.Equal("d", Generics.Nvl("", "d"))
        Assert.Equal("d", Generics.Nvl(DBNull.Value, CObj("d")))
        Assert.Equal("d", Generics.Nvl(CObj(Nothing), CObj("d")))
        ' DBNull falls back to the default even when a value type is asked for.
        Assert.Equal(7, Generics.Nvl(Of Integer)(DBNull.Value, 7))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(iniPath)
    End Sub
End Class
