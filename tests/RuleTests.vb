''' <summary>
''' The rules that the conversion rests on: symbols, the fields of names and comments, the short
''' words, and the helpers of CommonUtils.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub SymbolsComeFromTheChosenBoxOrFromGeocachingDotCom()
        Using Test As New TestWindow
            With Test.Window
                ' The first waypoint is a traditional cache, so choosing HOUSE in that box gives
                ' it symbol 10007 instead of the default.
                .cboTraditionalCacheSymbol.SelectedIndex = .cboTraditionalCacheSymbol.FindString("HOUSE")
                Dim Folder = Test.Convert(TestWindow.Sample)
                Assert.Equal(10007, TestWindow.ReadWaypoints(Path.Combine(Folder, "caches.usr"))(0).Item3)

                ' With the geocaching-specific symbols on, the boxes are ignored: the first
                ' waypoint gets 10069, and the other two keep 10067 and 10000.
                .chkUseGeocachingSpecific.Checked = True
                Folder = Test.Convert(TestWindow.Sample)
                Dim Symbols = TestWindow.ReadWaypoints(Path.Combine(Folder, "caches.usr")).Select(Function(w) w.Item3)
                Assert.Equal({10069, 10067, 10000}, Symbols)
                Assert.All(Test.SymbolBoxes, Sub(Box) Assert.False(Box.Enabled))
            End With
        End Using
    End Sub

    <Fact>
    Public Sub NameAndCommentHoldTheCheckedFieldsAndTheNameIsCut()
        Using Test As New TestWindow
            With Test.Window
                ' With name, difficulty/terrain and type off in the text, only the owner and the
                ' size remain; the comment then holds just the name.
                .chkNameInText.Checked = False
                .chkDifficultyTerrainInText.Checked = False
                .chkTypeInText.Checked = False
                .chkNameInComment.Checked = True
                .chkWaypointCodeInComment.Checked = False
                .chkHintsInComment.Checked = False
                Dim First = TestWindow.ReadWaypoints(Path.Combine(Test.Convert(TestWindow.Sample), "caches.usr"))(0)
                Assert.Equal("by trailwalker reg", First.Item1)
                Assert.Equal("Stand By Me", First.Item2)

                .chkNameInText.Checked = True
                ' The name part of 130 x's plus " by trailwalker reg" (19 chars) makes 149 chars,
                ' and the cut to 127 keeps only x's, so the owner is dropped entirely.
                Dim LongName = New String("x"c, 130)
                First = TestWindow.ReadWaypoints(Path.Combine(Test.Convert(TestWindow.Sample.Replace(">Stand By Me<", ">" & LongName & "<")), "caches.usr"))(0)
                Assert.Equal(Left(LongName & " by trailwalker reg", 127), First.Item1)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub TypeAndSizeWordsAreShortened()
        Using Test As New TestWindow
            ' "Mega-Event Cache" has no short type word and becomes "???"; the size "Not chosen"
            ' becomes "unk".
            Dim Gpx = TestWindow.Sample.Replace(">Traditional Cache<", ">Mega-Event Cache<").Replace(">Regular<", ">Not chosen<")
            Dim Lines = File.ReadAllLines(Path.Combine(Test.Convert(Gpx), "caches.txt"))
            ' Lines(0) is the header, so Lines(1) is the first waypoint.
            Assert.EndsWith(vbTab & "Stand By Me by trailwalker 2.5/2.5 ??? unk", Lines(1))
        End Using
    End Sub

    <Fact>
    Public Sub ItemsThatAreNotThereGiveNothingAndAMessage()
        Using Test As New TestWindow
            ' Clearing the list drops the startup warning, so only the messages of these two calls
            ' are left.
            Test.Messages.Clear()
            Assert.Null(GetItem("<desc>Parking</desc>", "name"))
            ' The quoted item is searched for by its "lon=" prefix, which this tag lacks.
            Assert.Null(GetQuotedItem("<wpt lat=""45"">", "lon="))
            Assert.Equal({"Error reading GPX file--StartItemName not found in string.",
                          "Error reading GPX file--ItemName not found in string."}, Test.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub MercatorTurnsBackIntoLatitudeAndLongitude()
        Dim X As Double = -122.75, Y As Double = 45.5
        ' Both calls change X and Y in place: X is the longitude and Y the latitude, turned into
        ' Mercator values and then back.
        LowranceGeoToMer(X, Y)
        LowranceMerToGeo(X, Y)
        ' The round trip must return the start values to within nine decimal places.
        Assert.Equal(-122.75, X, 9)
        Assert.Equal(45.5, Y, 9)
    End Sub

End Class
