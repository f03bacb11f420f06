Imports SelvaLia.Encryption

''' <summary>
''' Checks the model code outside the main window: the encryption helpers on strings, files and byte
''' streams, settings saved encrypted and read by name with defaults, machine ID checks, title and
''' artist parsing, play time formatting, random picks and win types. Several tests write under the
''' fixed bingo folders and change the shared BingoProperties, so they depend on the harness having
''' set those up first.
''' </summary>
Public Class ModelTests
    Public Sub New()
        ' xUnit makes a new instance of the class for each test, so this runs before every test.
        Harness.Start()
    End Sub

    <Fact>
    Public Sub EncryptedStringsFilesAndStreamsComeBackWhole()
        Dim cypher As String = XMLUtil.Encrypt("Dancing Queen")
        Assert.NotEqual("Dancing Queen", cypher)
        Assert.Equal("Dancing Queen", XMLUtil.Decrypt(cypher))
        ' The empty key that Audio.vb passes works both ways.
        Assert.Equal("key!", XMLUtil.Decrypt(XMLUtil.Encrypt("key!", "", Nothing), "", Nothing))

        ' LoadString returns what SaveString wrote and, as the next pair shows, also returns a
        ' plain file unchanged.
        XMLUtil.SaveString("{""a"":1}", "C:\BrilaLin\bingo\xml\s.txt")
        Assert.Equal("{""a"":1}", XMLUtil.LoadString("C:\BrilaLin\bingo\xml\s.txt"))
        File.WriteAllText("C:\BrilaLin\bingo\xml\plain.xml", "<Root/>")
        Assert.Equal("<Root/>", XMLUtil.LoadString("C:\BrilaLin\bingo\xml\plain.xml"))

        ' 5000 bytes that cycle from 0 to 250: index 251 holds 0 again, and index 4999 holds 230.
        Dim clear As Byte() = Enumerable.Range(0, 5000).Select(Function(i) CByte(i Mod 251)).ToArray
        File.WriteAllBytes("C:\BrilaLin\bingo\xml\clear.bin", clear)
        ' SaveNew returns the key the file was encrypted with, and LoadByte needs that same key to
        ' read it.
        Dim key As String = XMLUtil.SaveNew("C:\BrilaLin\bingo\xml\clear.bin", "C:\BrilaLin\bingo\xml\clear.mp3e")
        Assert.Equal(clear, XMLUtil.LoadByte("C:\BrilaLin\bingo\xml\clear.mp3e", key))
        ' An older, longer file of the same name is replaced whole.
        File.WriteAllBytes("C:\BrilaLin\bingo\xml\clear.mp3eb", New Byte(9999) {})
        ' The old file holds 10000 bytes, so any leftover tail would make the result longer than
        ' the 5000 expected.
        key = XMLUtil.SaveBinary("C:\BrilaLin\bingo\xml\clear.bin", "C:\BrilaLin\bingo\xml\clear.mp3eb")
        Assert.Equal(clear, XMLUtil.LoadBinary("C:\BrilaLin\bingo\xml\clear.mp3eb", key))
        ' Another key does not give the clear bytes back.
        Dim other As String = New Symmetric(Symmetric.Provider.Rijndael, True).RandomKey.Base64
        ' With a wrong key, LoadByte must throw rather than return other bytes.
        Assert.ThrowsAny(Of Exception)(Function() XMLUtil.LoadByte("C:\BrilaLin\bingo\xml\clear.mp3e", other))
    End Sub

    <Fact>
    Public Sub SettingsAreSavedEncryptedAndReadByName()
        Assert.Equal("C:\BrilaLin\bingo\art\", BingoProperties("WebServerRoot"))
        Assert.Equal("Root path for game screen artifacts", BingoProperties.Descriptions("WebServerRoot"))
        BingoProperties("FadeFactor") = "1234"
        BingoProperties.Save()
        ' The saved file must not hold the value in the clear, yet a Properties loaded fresh from
        ' disk reads it back.
        Assert.False(File.ReadAllText("C:\BrilaLin\bingo\data1\BingoSettings.json").Contains("1234"))
        Assert.Equal("1234", New Properties().Load()("FadeFactor"))
        ' A key missing from the file is filled from the defaults.
        BingoProperties.Items.Remove("StopWatchAdjust")
        Assert.Equal("1.3", BingoProperties("StopWatchAdjust"))
        ' A name with neither a stored value nor a default reads as an empty string.
        Assert.Equal("", BingoProperties("NoSuchSetting"))
    End Sub

    <Fact>
    Public Sub MachineIDsMatchTheCurrentOrThePreviousSerial()
        Dim p As New Properties
        Assert.True(p.CheckSecondaryMachineID())
        Assert.Equal(p.MachineID, p.Items("OldMachineID"))
        Assert.True(p.CompareMachineID(p.MachineID))
        Assert.False(p.CompareMachineID("not this machine"))
        p.Items("OldMachineID") = "old"
        ' CompareMachineID accepts either the current ID or the one kept as OldMachineID.
        Assert.True(p.CompareMachineID("old"))
        p.Items("MachineID") = "copied from another computer"
        Assert.False(p.CheckSecondaryMachineID())
    End Sub

    <Fact>
    Public Sub TitlesAndArtistsComeFromTheFileNameOrTheFullValues()
        ' A name like '01 X - Y (Remastered)' gives artist X and title Y: the leading number and
        ' the parenthesised part are dropped.
        Dim t As New Track With {.FilePath = "C:\music\01 ABBA - Waterloo (Remastered).mp3"}
        Assert.Equal("Waterloo", t.FileTitle)
        Assert.Equal("ABBA", t.FileArtist)
        t.MassageTitles()
        Assert.Equal("Waterloo", t.Title)
        Assert.Equal("ABBA", t.Artist)
        Assert.Equal("", New Track With {.FilePath = "C:\music\NoSpace.mp3"}.FileTitle)
        ' Once the full values are set, MassageTitles uses them over the file name, trimming the
        ' space and dropping the bracketed and parenthesised parts.
        t.FullTitle = " Mamma Mia [Live]"
        t.FullArtist = "ABBA (Band)"
        t.MassageTitles()
        Assert.Equal("Mamma Mia", t.Title)
        Assert.Equal("ABBA", t.Artist)
    End Sub

    <Fact>
    Public Sub PlayTimeFormatKeepsEachPartFromRoundingUp()
        ' Each part is truncated, not rounded: 125 is 2:05, and 3725 is 1 hour, 2 minutes and 5
        ' seconds. Below an hour, no hour part is shown.
        Assert.Equal("0:59", PlayTimeFormat(59))
        Assert.Equal("2:05", PlayTimeFormat(125))
        Assert.Equal("1:02:05", PlayTimeFormat(3725))
        Assert.Equal("0:00", PlayTimeFormat(0))
        ' 65.7 seconds gives 1:05, so the fraction is dropped, not rounded.
        Assert.Equal("1:05", Utils.FixTimespan(65.7, "MMSS"))
    End Sub

    <Fact>
    Public Sub PicksAreDistinctAndInRange()
        Dim picks = GetPicks(New Random(7), 5, 10, 5)
        Assert.Equal({10, 11, 12, 13, 14}, picks.OrderBy(Function(i) i).ToArray)
        ' Asked for more than the range holds, after the warning it gives the whole range.
        Harness.AnswerDialogs(Sub() picks = GetPicks(New Random(7), 6, 10, 5))
        Assert.Equal({10, 11, 12, 13, 14}, picks.OrderBy(Function(i) i).ToArray)
    End Sub

    <Fact>
    Public Sub EveryOfferedWinOptionNamesAWinTypeWithABoard()
        Dim f As New frmRoundOptions
        ' The Tag of each of the twelve offered options must parse to a WinType of that name with
        ' a non-empty board.
        Dim options = f.gWinType.Controls.OfType(Of Telerik.WinControls.UI.RadRadioButton).ToList
        Assert.Equal(12, options.Count)
        For Each o In options
            Dim r As New Round With {.WinType = o.Tag}
            Assert.Equal(CStr(o.Tag), r.Win.ToString)
            Assert.NotEmpty(Wins.Board(r.Win))
        Next
        Dim bad As New Round With {.WinType = "Diagonal"}
        ' An unknown win name falls back to OneLine.
        Assert.Equal(WinTypes.OneLine, bad.Win)
        f.Dispose()
    End Sub
End Class
