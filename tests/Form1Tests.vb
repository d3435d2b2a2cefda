''' <summary>
''' The program's jobs, through Form1 as the program starts it.
''' </summary>
Public Class Form1Tests

    <Fact>
    Public Sub StartFillsTheSymbolListsSelectsTheDefaultsAndSavesTheChoices()
        ' Fresh start: TestWindow deletes the settings file before Form1 opens, so every value
        ' checked here is a default rather than a choice loaded from an earlier run.
        Using Test As New TestWindow
            With Test.Window
                ' Each of the ten boxes in SymbolBoxes must hold the same 67 entries.
                Assert.All(Test.SymbolBoxes, Sub(Box) Assert.Equal(67, Box.Items.Count))
                Assert.Equal("STOP SIGN", .cboTraditionalCacheSymbol.Text)
                Assert.Equal("MULTI-TREASURE", .cboMultiCacheSymbol.Text)
                Assert.Equal("FLAG", .cboVirtualCacheSymbol.Text)
                Assert.Equal("TREASURE", .cboUnknownCacheSymbol.Text)
                Assert.Equal("NOTE", .cboEventCacheSymbol.Text)
                Assert.Equal("WEBCAM", .cboWebcamCacheSymbol.Text)
                ' The sample shows the first waypoint of sample.gpx with the default fields; the
                ' text ends in the "tra" type and "reg" size short words.
                Assert.Equal("Stand By Me by trailwalker 2.5/2.5 tra reg", .txtSampleWaypointText.Text)
                Assert.Equal("gchjvt In a stump on east side of trail.", .txtSampleWaypointComment.Text)
            End With
            ' The settings file was deleted before start, so this line proves Form1 writes it on
            ' its own while starting; each line holds the control's type, its name and its value,
            ' separated by commas.
            Assert.Contains("System.Windows.Forms.ComboBox, cboMultiCacheSymbol, MULTI-TREASURE", File.ReadAllLines(TestWindow.SettingsFile))
        End Using
    End Sub

    <Fact>
    Public Sub ModuleMainKeepsTheWindowUntilItIsClosed()
        ' Deleting the settings file makes Main start fresh, as TestWindow does.
        File.Delete(TestWindow.SettingsFile)
        Using Closer As New Timer With {.Interval = 50}
            ' Each tick closes the most recently opened form, so any message box at start goes
            ' first and Form1 on a later tick; Main only returns once its window is gone.
            AddHandler Closer.Tick, Sub() Application.OpenForms(Application.OpenForms.Count - 1).Close()
            Closer.Start()
            MainModule.Main()
        End Using
        Assert.Empty(Application.OpenForms)
    End Sub

    <Fact>
    Public Sub ConvertWritesTheTextListAndTheWaypointFile()
        Using Test As New TestWindow
            Dim Folder = Test.Convert(TestWindow.Sample)

            ' The text list has a header row, then one row per waypoint with X before Y as whole
            ' numbers, each row ending in CRLF.
            Assert.Equal("X" & vbTab & "Y" & vbTab & "NAME" & vbCrLf &
                         "-13618653" & vbTab & "5681470" & vbTab & "Stand By Me by trailwalker 2.5/2.5 tra reg" & vbCrLf &
                         "-13590917" & vbTab & "5641985" & vbTab & "Bits & Pieces by Tom & Jerry 3/1.5 mul mic" & vbCrLf &
                         "-13535443" & vbTab & "5602674" & vbTab & "Parking Area, PK1ABC" & vbCrLf,
                         File.ReadAllText(Path.Combine(Folder, "caches.txt")))

            ' The expected .usr file is built byte for byte, the same layout that
            ' TestWindow.ReadWaypoints walks.
            Dim Expected As New MemoryStream
            Using Writer As New BinaryWriter(Expected, Text.Encoding.ASCII)
                ' Three Int16 header values; the third, 3, is the waypoint count that
                ' ReadWaypoints reads after skipping the first four bytes.
                Writer.Write(2S) : Writer.Write(0S) : Writer.Write(3S)
                ' Each tuple holds Y, X, name, comment and symbol number; a record stores Y before
                ' X, the opposite of the text list.
                Dim Records = {Tuple.Create(5681470, -13618653, "Stand By Me by trailwalker 2.5/2.5 tra reg", "gchjvt In a stump on east side of trail.", 10015),
                               Tuple.Create(5641985, -13590917, "Bits & Pieces by Tom & Jerry 3/1.5 mul mic", "gc1abc Under the rock", 10067),
                               Tuple.Create(5602674, -13535443, "Parking Area, PK1ABC", "Waypoint|Parking Area", 10000)}
                For Index As Short = 0 To 2
                    With Records(Index)
                        ' Index as Int16, Y and X as Int32, then a zero Int32: the 14 bytes that
                        ' ReadWaypoints skips.
                        Writer.Write(Index) : Writer.Write(.Item1) : Writer.Write(.Item2) : Writer.Write(0)
                        ' Lengths are Int32 and the chars are one ASCII byte each, so "Stand By Me
                        ' by trailwalker 2.5/2.5 tra reg" becomes 42 followed by 42 bytes.
                        Writer.Write(.Item3.Length) : Writer.Write(.Item3.ToCharArray())
                        Writer.Write(.Item4.Length) : Writer.Write(.Item4.ToCharArray())
                        Writer.Write(0) : Writer.Write(.Item5) : Writer.Write(0S)
                    End With
                Next
                ' Three zero Int16 values close the file after the last record.
                Writer.Write(0S) : Writer.Write(0S) : Writer.Write(0S)
            End Using
            Assert.Equal(Expected.ToArray(), File.ReadAllBytes(Path.Combine(Folder, "caches.usr")))
            Assert.Equal("Done processing 3 waypoints.", Test.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub ConvertOfAMissingInputFileSaysSoAndWritesNothing()
        Using Test As New TestWindow
            ' The random folder is never created, so both the input and the output path lie in a
            ' folder that does not exist.
            Dim Folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            Test.Window.txtFileIn.Text = Path.Combine(Folder, "none.gpx")
            Test.Window.txtFileOut.Text = Path.Combine(Folder, "none.usr")
            Test.Window.cmdConvert.PerformClick()

            Assert.Equal("Error opening input file.  Check if the filename is valid.", Test.Messages.Last())
            Assert.False(File.Exists(Path.Combine(Folder, "none.usr")))
        End Using
    End Sub

    <Fact>
    Public Sub EveryControlShowsWholeAndUncovered()
        Using Test As New TestWindow
            ' Only the form and the GroupBoxes placed directly on it are checked, each against its
            ' own visible children.
            Dim Parents As New List(Of Control) From {Test.Window}
            Parents.AddRange(Test.Window.Controls.OfType(Of GroupBox)())
            For Each Parent In Parents
                Dim Shown = Parent.Controls.Cast(Of Control)().Where(Function(c) c.Visible).ToList()
                For Each Item In Shown
                    ' Bounds are in the parent's client coordinates, so a control fits when its
                    ' rectangle lies inside one that starts at 0,0 with the client size.
                    Assert.True(New Drawing.Rectangle(Drawing.Point.Empty, Parent.ClientSize).Contains(Item.Bounds), Item.Name & " lies outside " & Parent.Name)
                    For Each Other In Shown.Where(Function(c) c IsNot Item)
                        Assert.False(Item.Bounds.IntersectsWith(Other.Bounds), Item.Name & " overlaps " & Other.Name)
                    Next
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ChoicesOfOneRunComeBackInTheNext()
        ' The choices are set in one window, then the End Using closes it before the second window
        ' opens on the same settings file.
        Using First As New TestWindow
            With First.Window
                .chkHintsInText.Checked = True
                .chkNameInComment.Checked = True
                .cboUnknownCacheSymbol.SelectedIndex = .cboUnknownCacheSymbol.FindString("QUESTION MARK")
                .chkUseGeocachingSpecific.Checked = True
                .txtFileIn.Text = "caches.gpx"
                .txtFileOut.Text = "caches.usr"
            End With
        End Using

        ' Fresh:=False keeps the settings file, so Form1 loads what the first run left.
        Using Second As New TestWindow(Fresh:=False)
            With Second.Window
                Assert.True(.chkHintsInText.Checked)
                Assert.True(.chkNameInComment.Checked)
                Assert.Equal("QUESTION MARK", .cboUnknownCacheSymbol.Text)
                Assert.True(.chkUseGeocachingSpecific.Checked)
                ' Using the geocaching-specific symbols turns off every symbol box.
                Assert.All(Second.SymbolBoxes, Sub(Box) Assert.False(Box.Enabled))
                Assert.Equal("caches.gpx", .txtFileIn.Text)
                Assert.Equal("caches.usr", .txtFileOut.Text)
                ' With hints in the text, the hint follows the usual fields; with the name in the
                ' comment, "Stand By Me" comes before the waypoint code and the hint.
                Assert.Equal("Stand By Me by trailwalker 2.5/2.5 tra reg In a stump on east side of trail.", .txtSampleWaypointText.Text)
                Assert.Equal("Stand By Me gchjvt In a stump on east side of trail.", .txtSampleWaypointComment.Text)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub UnsupportedSymbolWarningComesOnceFromTheBoxThatChanged()
        Using Test As New TestWindow
            ' A fresh start records exactly this one warning.
            Assert.Equal({"Symbols below 'DOT' may not be supported on all GPS units."}, Test.Messages)
            Test.Window.cboEventCacheSymbol.SelectedIndex = Test.Window.cboEventCacheSymbol.FindString("GHOST")
            ' After GHOST is chosen in the event box, the list still holds only the single startup
            ' warning.
            Assert.Single(Test.Messages)
        End Using
    End Sub

End Class
