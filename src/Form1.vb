' Converts a GPX waypoint file into a .usr waypoint file and a tab-separated .txt listing. The
' user chooses which cache details go into each waypoint's text and comment, and which symbol each
' cache type gets. Form1_Load fills the ten symbol combo boxes and applies defaults, then overlays
' the choices saved in GpxToUsr.dat beside the executable; SaveWindowState rewrites that file at
' load and again on close. cmdConvert_Click reads the input line by line and collects fields
' between each waypoint's start and end tags. At each end tag it adds one record to a UserDataFile
' object and one row to the text file, and it writes the .usr file after the input has been read.
' Symbol codes come from SymbolNameToSymbolType, which must use the same names that MakeSymbolList
' puts into the boxes.
Option Strict Off
Option Explicit On 
Imports System.ComponentModel
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' STAThread puts the UI thread in a single-threaded apartment, which the Windows Forms file
    ''' dialogs opened by the choose buttons need. Application.Run shows the form and returns once
    ''' it closes.
    ''' </summary>
    <System.STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub


    ''' <summary>
    ''' The order matters here. The lists must be filled before FindString can find defaults. The
    ''' defaults are set before LoadWindowState so that saved choices override them. SaveWindowState
    ''' runs last so the settings file exists and reflects the current state even if this run ends
    ''' abnormally.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim index As Integer

        'Initialize comboboxes with names of cache symbols.
        Call MakeSymbolList(cboTraditionalCacheSymbol)
        Call MakeSymbolList(cboMultiCacheSymbol)
        Call MakeSymbolList(cboVirtualCacheSymbol)
        Call MakeSymbolList(cboLetterboxHybridSymbol)
        Call MakeSymbolList(cboEventCacheSymbol)
        Call MakeSymbolList(cboUnknownCacheSymbol)
        Call MakeSymbolList(cboCitoEventSymbol)
        Call MakeSymbolList(cboWebcamCacheSymbol)
        Call MakeSymbolList(cboEarthcacheSymbol)
        Call MakeSymbolList(cboOtherCacheSymbol)

        'Set some defaults.

        index = cboTraditionalCacheSymbol.FindString("STOP SIGN")
        ' FindString returns the index of the first item whose text starts with the given text,
        ' ignoring case, or -1 when none does. A -1 leaves the box with no selection. STOP SIGN is
        ' item 15.
        cboTraditionalCacheSymbol.SelectedIndex = index

        index = cboMultiCacheSymbol.FindString("MULTI-TREASURE")
        ' Setting SelectedIndex raises SelectedIndexChanged, so this line already runs
        ' CheckSupportedSymbol. MULTI-TREASURE is item 50, past EARTH CACHE at 45, so this is
        ' where that once-per-run notice is triggered.
        cboMultiCacheSymbol.SelectedIndex = index

        index = cboVirtualCacheSymbol.FindString("FLAG")
        ' Because FindString matches by prefix, the first item starting with the text wins. FLAG
        ' at index 18 comes before FLAG BUOY at 38, so the plain flag is chosen.
        cboVirtualCacheSymbol.SelectedIndex = index

        index = cboUnknownCacheSymbol.FindString("TREASURE")
        cboUnknownCacheSymbol.SelectedIndex = index

        index = cboEventCacheSymbol.FindString("NOTE")
        ' NOTE at index 47 comes before NOTE_2 at 56, so the prefix search picks NOTE. The same
        ' holds for the CITO box below.
        cboEventCacheSymbol.SelectedIndex = index

        index = cboLetterboxHybridSymbol.FindString("STOP SIGN")
        cboLetterboxHybridSymbol.SelectedIndex = index

        index = cboCitoEventSymbol.FindString("NOTE")
        cboCitoEventSymbol.SelectedIndex = index

        index = cboWebcamCacheSymbol.FindString("WEBCAM")
        cboWebcamCacheSymbol.SelectedIndex = index

        index = cboEarthcacheSymbol.FindString("STOP SIGN")
        cboEarthcacheSymbol.SelectedIndex = index

        index = cboOtherCacheSymbol.FindString("STOP SIGN")
        cboOtherCacheSymbol.SelectedIndex = index

        ' Setting Checked raises CheckedChanged only when the value actually changes, and each
        ' change rebuilds the text preview. The explicit MakeSampleWaypointText call below still
        ' draws the preview when no box changed.
        chkNameInText.Checked = True
        chkOwnerInText.Checked = True
        chkDifficultyTerrainInText.Checked = True
        chkTypeInText.Checked = True
        chkSizeInText.Checked = True
        chkWaypointCodeInText.Checked = False
        chkHintsInText.Checked = False
        Call MakeSampleWaypointText()

        ' These comment defaults are the mirror image of the text defaults: the waypoint code and
        ' hints go into the comment, and the descriptive fields go into the text.
        chkNameInComment.Checked = False
        chkOwnerInComment.Checked = False
        chkDifficultyTerrainInComment.Checked = False
        chkTypeInComment.Checked = False
        chkSizeInComment.Checked = False
        chkWaypointCodeInComment.Checked = True
        chkHintsInComment.Checked = True
        chkCachePageTextInComment.Checked = False
        chkCachePageTextVirtualsInComment.Checked = False

        ' This draws the comment preview once, for the same reason as the text preview above.
        ' LoadWindowState may redraw both previews when it changes checkboxes.
        Call MakeSampleWaypointComment()

        'Restore the choices of the last run, where there was one.
        Call LoadWindowState()

        'Store the state of all of the checkboxes and comboboxes.
        'This allows them to be loaded to their last state in the
        'next run of the program.

        Call SaveWindowState()

    End Sub


    ''' <summary>
    ''' Writes one "type, name, value" line per checkbox, combo box and text box. It covers controls
    ''' directly on the form and controls one level inside a group box. OpenMode.Output replaces any
    ''' previous file, so the file always holds only the latest state.
    ''' </summary>
    Private Sub SaveWindowState()

        'Write out values of all checkboxes and comboboxes so they can be 
        'restored for the next run.

        Dim ScreenName As String
        Dim ScreenItemValue As String
        Dim ControlType As String
        Dim bItemFound As Boolean
        Dim FileName As String
        Dim FileNumber As Byte
        Dim index1 As Integer
        Dim c2 As System.Windows.Forms.CheckBox
        Dim cb2 As System.Windows.Forms.ComboBox
        Dim t2 As System.Windows.Forms.TextBox
        Dim index2 As Integer
        Dim c3 As System.Windows.Forms.CheckBox
        Dim cb3 As System.Windows.Forms.ComboBox
        Dim t3 As System.Windows.Forms.TextBox

        ' This is the same path LoadWindowState reads from, so the two must change together.
        FileName = Application.StartupPath & "\GpxToUsr.dat"

        ' FreeFile hands out a file number that no open file is using. It is kept in a Byte, which
        ' is enough for the handful of files open at once here.
        FileNumber = FreeFile()
        FileOpen(FileNumber, FileName, OpenMode.Output) 'Create or overwrite existing file.

        ' Only Me.Controls is walked here. Controls inside group boxes are reached by the inner
        ' loop further down.
        For index1 = 0 To Me.Controls.Count - 1
            ScreenName = Me.Controls().Item(index1).Name
            ControlType = Me.Controls().Item(index1).GetType.FullName
            ' Labels, buttons and group boxes have no user choice to keep, so nothing is written
            ' for them. A group box's children are still handled below.
            If (ControlType = "System.Windows.Forms.Label") Or (ControlType = "System.Windows.Forms.Button") Or (ControlType = "System.Windows.Forms.GroupBox") Then
                bItemFound = False
            ElseIf ControlType = "System.Windows.Forms.CheckBox" Then
                c2 = CType(Me.Controls().Item(index1), CheckBox)
                ' CStr turns the Boolean into "True" or "False", the text that CBool in
                ' LoadWindowState reads back.
                ScreenItemValue = CStr(c2.Checked)
                bItemFound = True
            ElseIf ControlType = "System.Windows.Forms.ComboBox" Then
                cb2 = CType(Me.Controls().Item(index1), ComboBox)
                ' The displayed text is stored rather than the index, so a restored box is matched
                ' by symbol name even if the list order changes.
                ScreenItemValue = cb2.Text
                bItemFound = True
            ElseIf ControlType = "System.Windows.Forms.TextBox" Then
                t2 = CType(Me.Controls().Item(index1), TextBox)
                ScreenItemValue = t2.Text
                bItemFound = True
            Else
                ' Any control type not named above stops at Debugger.Break when a debugger is
                ' attached. A new kind of control added to the form has to be added to this chain.
                System.Diagnostics.Debugger.Break()
            End If

            ' Only one level of nesting is handled. Inside a group box, the recognised types are
            ' labels, buttons, checkboxes, combo boxes and text boxes.
            If ControlType = "System.Windows.Forms.GroupBox" Then
                'Enumerate through controls in groupbox.
                For index2 = 0 To Me.Controls().Item(index1).Controls.Count - 1

                    ScreenName = Me.Controls().Item(index1).Controls().Item(index2).Name
                    ControlType = Me.Controls().Item(index1).Controls().Item(index2).GetType.FullName
                    If (ControlType = "System.Windows.Forms.Label") Or (ControlType = "System.Windows.Forms.Button") Then
                        bItemFound = False
                    ElseIf ControlType = "System.Windows.Forms.CheckBox" Then
                        c3 = CType(Me.Controls().Item(index1).Controls().Item(index2), CheckBox)
                        ScreenItemValue = CStr(c3.Checked)
                        bItemFound = True
                    ElseIf ControlType = "System.Windows.Forms.ComboBox" Then
                        cb3 = CType(Me.Controls().Item(index1).Controls().Item(index2), ComboBox)
                        ScreenItemValue = cb3.Text
                        bItemFound = True
                    ElseIf ControlType = "System.Windows.Forms.TextBox" Then
                        t3 = CType(Me.Controls().Item(index1).Controls().Item(index2), TextBox)
                        ScreenItemValue = t3.Text
                        bItemFound = True
                    Else
                        System.Diagnostics.Debugger.Break()
                    End If

                    If bItemFound Then
                        ' For example, a checked name box inside a group box is written as
                        ' "System.Windows.Forms.CheckBox, chkNameInText, True".
                        PrintLine(FileNumber, ControlType & ", " & ScreenName & ", " & ScreenItemValue)
                    End If

                Next
            Else
                If bItemFound Then
                    PrintLine(FileNumber, ControlType & ", " & ScreenName & ", " & ScreenItemValue)
                End If
            End If
        Next

        ' The file is closed before returning, so the next LoadWindowState or SaveWindowState can
        ' open the same path.
        FileClose(FileNumber)

    End Sub

    ''' <summary>
    ''' Sets each control named in GpxToUsr.dat to the value that SaveWindowState wrote for it.
    ''' Without the file, as on the first run, nothing changes.
    ''' </summary>
    Private Sub LoadWindowState()

        Dim FileName As String
        Dim FileNumber As Byte
        Dim Fields() As String
        Dim ScreenItem As System.Windows.Forms.Control

        FileName = Application.StartupPath & "\GpxToUsr.dat"
        If Not System.IO.File.Exists(FileName) Then Exit Sub

        FileNumber = FreeFile()

        FileOpen(FileNumber, FileName, OpenMode.Input)

        Do Until EOF(FileNumber)
            'Each line is "type, name, value".
            Fields = Split(LineInput(FileNumber), ", ", 3)
            ' Split with a limit of 3 keeps any ", " inside the value. For example,
            ' "System.Windows.Forms.TextBox, txtFileIn, C:\a, b.gpx" gives the value "C:\a,
            ' b.gpx". Lines that split into fewer than three parts are skipped.
            If UBound(Fields) = 2 Then
                ' Passing True to Find searches nested containers, so controls inside group boxes
                ' are found by name. A name no longer on the form returns an empty array, and its
                ' line does nothing.
                For Each ScreenItem In Me.Controls.Find(Fields(1), True)
                    If Fields(0) = "System.Windows.Forms.CheckBox" Then
                        ' Setting Checked here raises CheckedChanged. The previews and the enabled
                        ' state of the symbol boxes therefore follow the restored values, just as
                        ' they would for a click.
                        CType(ScreenItem, CheckBox).Checked = CBool(Fields(2))
                    Else
                        ' Combo boxes and text boxes both get their saved Text. This restores the
                        ' symbol name in a combo box and the file paths in the text boxes.
                        ScreenItem.Text = Fields(2)
                    End If
                Next
            End If
        Loop

        FileClose(FileNumber)

    End Sub

    ''' <summary>
    ''' Saving again on close keeps every change made during this run, including file paths typed
    ''' after load.
    ''' </summary>
    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Call SaveWindowState()
    End Sub


    ''' <summary>
    ''' Fills a box with 67 symbol names. Positions matter: the Load defaults and
    ''' CheckSupportedSymbol find items by their place in this list, and every name must match a
    ''' name in SymbolNameToSymbolType. The trailing numbers are the codes those names map to. Items
    ''' 0 to 43 map to 10000 plus their index.
    ''' </summary>
    Private Sub MakeSymbolList(ByVal MyComboBox As System.Windows.Forms.ComboBox)

        'Make a list of all the symbols that the Lowrance GPS8 supports.

        MyComboBox.Items.Add("WAYPOINT_1")     '10000
        MyComboBox.Items.Add("WAYPOINT_2")     '10001
        MyComboBox.Items.Add("WAYPOINT_3")     '10002
        MyComboBox.Items.Add("X_1")            '10003
        MyComboBox.Items.Add("X_2")            '10004
        MyComboBox.Items.Add("X_3")            '10005
        MyComboBox.Items.Add("CROSS")          '10006
        MyComboBox.Items.Add("HOUSE")          '10007
        MyComboBox.Items.Add("CAR")            '10008
        MyComboBox.Items.Add("STORE")          '10009
        MyComboBox.Items.Add("GAS")            '10010
        MyComboBox.Items.Add("FORK SPOON")     '10011
        MyComboBox.Items.Add("PHONE")          '10012
        MyComboBox.Items.Add("PLANE")          '10013
        MyComboBox.Items.Add("EXIT")           '10014
        MyComboBox.Items.Add("STOP SIGN")      '10015
        MyComboBox.Items.Add("EXCLAMATION")    '10016
        MyComboBox.Items.Add("TRAFFIC_LIGHT")  '10017
        MyComboBox.Items.Add("FLAG")           '10018
        MyComboBox.Items.Add("MAN")            '10019
        MyComboBox.Items.Add("RESTROOMS")      '10020
        MyComboBox.Items.Add("TREE")           '10021
        MyComboBox.Items.Add("MOUNTAINS")      '10022
        MyComboBox.Items.Add("CAMPSITE")       '10023
        MyComboBox.Items.Add("PICNIC TABLE")   '10024
        MyComboBox.Items.Add("DEER")           '10025
        MyComboBox.Items.Add("DEER TRACKS")    '10026
        MyComboBox.Items.Add("TURKEY TRACKS")  '10027
        MyComboBox.Items.Add("TREE STAND")     '10028
        MyComboBox.Items.Add("BRIDGE")         '10029
        MyComboBox.Items.Add("SKULL")          '10030
        MyComboBox.Items.Add("FISH")           '10031
        MyComboBox.Items.Add("TWO FISH")       '10032
        MyComboBox.Items.Add("DIVE FLAG")      '10033
        MyComboBox.Items.Add("WRECK")          '10034
        MyComboBox.Items.Add("ANCHOR")         '10035
        MyComboBox.Items.Add("BOAT")           '10036
        MyComboBox.Items.Add("BOAT RAMP")      '10037
        MyComboBox.Items.Add("FLAG BUOY")      '10038
        MyComboBox.Items.Add("DAM")            '10039
        MyComboBox.Items.Add("SWIMMER")        '10040
        MyComboBox.Items.Add("PIER")           '10041
        MyComboBox.Items.Add("X IN SQUARE")    '10042
        MyComboBox.Items.Add("DOT")            '10043
        ' The "-" entries are ordinary, selectable items. SymbolNameToSymbolType maps them to
        ' 10000, the same code as WAYPOINT_1.
        MyComboBox.Items.Add("-")              '10000
        MyComboBox.Items.Add("EARTH CACHE")    '10062
        MyComboBox.Items.Add("EARTH FLAG")     '10063
        MyComboBox.Items.Add("NOTE")           '10064
        MyComboBox.Items.Add("GHOST")          '10065
        MyComboBox.Items.Add("LETTER")         '10066
        MyComboBox.Items.Add("MULTI-TREASURE") '10067
        MyComboBox.Items.Add("QUESTION MARK")  '10068
        MyComboBox.Items.Add("TREASURE")       '10069
        MyComboBox.Items.Add("WEBCAM")         '10070
        MyComboBox.Items.Add("-")              '10000
        MyComboBox.Items.Add("SUN")            '10071
        MyComboBox.Items.Add("NOTE_2")         '10072
        MyComboBox.Items.Add("CAMERA")         '10073
        MyComboBox.Items.Add("STAR")           '10074
        MyComboBox.Items.Add("MUG")            '10075
        MyComboBox.Items.Add("BOOKS")          '10076
        MyComboBox.Items.Add("HISTORICAL")     '10077
        MyComboBox.Items.Add("TOOLS")          '10078
        MyComboBox.Items.Add("HEART")          '10079
        MyComboBox.Items.Add("ARENA")          '10080
        MyComboBox.Items.Add("GOLF")           '10081
        MyComboBox.Items.Add("MONEY")          '10082

    End Sub
    ''' <summary>
    ''' Converts the chosen GPX file in a single pass. Lines are scanned for tags, and the current
    ''' waypoint's fields are kept in locals that are reset at each waypoint start. When the
    ''' waypoint ends, they are formatted according to the checkboxes. Errors jump to Oops, where
    ''' ErrorLocation tells which step failed.
    ''' </summary>
    Private Sub cmdConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvert.Click
        Dim NameAttribute As String = Nothing
        Dim UserComment As String
        Dim idWaypoint As Long
        Dim CacheName As String
        Dim CacheOwner As String
        Dim CacheDifficulty As String
        Dim CacheTerrain As String
        Dim CacheSize As String
        Dim CacheHints As String
        Dim ProcessingLogs As Boolean
        Dim ProcessingTravelbugs As Boolean
        Dim CacheType As String
        Dim CacheSymbol As Long
        Dim GpxWaypointType As String

        Dim CacheCode As String
        Dim CacheLongitudeNumber As Double
        Dim CacheLatitudeNumber As Double
        Dim ThisWaypoint As String
        Dim InputFile As Byte
        Dim OutputFile As Byte
        Dim InWptSection As Boolean
        Dim ThisLine As String
        Dim tempx As Double
        Dim tempy As Double
        Dim Description As String
        Dim ErrorLocation As String
        ' Objects collects every converted waypoint and is written as the .usr file once the loop
        ' finishes.
        Dim Objects As UserDataFile = Nothing

        'Read input file with .gpx extension and write out file with same filename.usr 
        'extension with waypoint data.  The file format is the same as Wintec which 
        'readily imports into Lowrance LiveCharts software or handheld.

        On Error GoTo Oops

        Me.Cursor = Cursors.WaitCursor
        Objects = New UserDataFile

        InWptSection = False

        InputFile = FreeFile()

        ' ErrorLocation is set only around the two file opens. An error elsewhere finds it empty
        ' and goes to the general case in Oops.
        ErrorLocation = "Opening input file"
        FileOpen(InputFile, txtFileIn.Text, OpenMode.Input)
        ErrorLocation = ""

        'Generate text output filename by removing "gpx" from input filename
        'and replacing with "txt".

        ThisWaypoint = Mid(txtFileIn.Text, 1, Len(txtFileIn.Text) - 3) & "txt"

        ' ThisWaypoint holds the .txt path only until the file is opened. After that it is reused
        ' as each waypoint's text.
        OutputFile = FreeFile()
        ErrorLocation = "Opening output file"
        FileOpen(OutputFile, ThisWaypoint, OpenMode.Output)
        ErrorLocation = ""

        ' Print adds no line end of its own, so vbCrLf is written explicitly. This header row
        ' names the X, Y and text columns that each waypoint row fills.
        Print(OutputFile, "X" & vbTab & "Y" & vbTab & "NAME" & vbCrLf)

        Do Until EOF(InputFile)

            ' Detection works per line: a field is read only from a line that contains its opening
            ' tag, using InStr on that line alone.
            ThisLine = LineInput(InputFile)

            'e.g.  <desc>Stand By Me 2.5/2.5 tra reg g4f0zx [Map It] &lt; a</desc>

            If InStr(ThisLine, "<wpt") > 0 Then
                'Start of single waypoint data. 

                InWptSection = True

                ' Val turns the attribute text into a Double, for example "45.123" into 45.123.
                ' Text that does not begin with a number gives 0.
                CacheLatitudeNumber = Val(GetQuotedItem(ThisLine, "lat="))

                CacheLongitudeNumber = Val(GetQuotedItem(ThisLine, "lon="))

                ' Each field is reset when a new waypoint starts, so nothing carries over from the
                ' previous one. An empty CacheType marks the waypoint as a non-cache waypoint
                ' unless a type tag appears. 10000 is the default symbol code.
                CacheCode = ""
                NameAttribute = ""
                Description = ""
                CacheName = ""
                CacheOwner = ""
                CacheDifficulty = ""
                CacheTerrain = ""
                CacheType = ""
                GpxWaypointType = ""
                CacheSymbol = 10000
                CacheSize = ""
                CacheHints = ""
                UserComment = ""

            End If

            ' The end tag is handled before any field parsing on this line, and InWptSection is
            ' cleared here. As a result, fields written on the same line as "</wpt>" are not
            ' captured.
            If InStr(ThisLine, "</wpt>") > 0 Then
                'End of single waypoint data.

                If InWptSection Then

                    ' The waypoint counts as a cache only if a type tag was read outside the logs
                    ' block. Otherwise the plain-waypoint branch below is used.
                    If CacheType <> "" Then

                        'Start writing out waypoint data if within a cache.

                        ThisWaypoint = ""
                        ' The pieces are appended in a fixed order, each with its own separator.
                        ' With everything but the code and hints checked, the result looks like
                        ' "Stand By Me by Owner 2.5/2.5 tra reg".
                        If chkNameInText.Checked Then
                            ThisWaypoint = ThisWaypoint & CacheName
                        End If
                        If chkOwnerInText.Checked Then
                            ThisWaypoint = ThisWaypoint & " by " & CacheOwner
                        End If
                        If chkDifficultyTerrainInText.Checked Then
                            ThisWaypoint = ThisWaypoint & " " & CacheDifficulty & "/" & CacheTerrain
                        End If
                        If chkTypeInText.Checked Then
                            ThisWaypoint = ThisWaypoint & " " & CacheType
                        End If
                        If chkSizeInText.Checked Then
                            ThisWaypoint = ThisWaypoint & " " & CacheSize
                        End If
                        If chkWaypointCodeInText.Checked Then
                            ThisWaypoint = ThisWaypoint & " " & CacheCode
                        End If
                        If chkHintsInText.Checked Then
                            ThisWaypoint = ThisWaypoint & " " & CacheHints
                        End If

                        ' The text is cut to at most 127 characters before trimming, so a
                        ' 140-character text keeps its first 127 characters. Trim then removes any
                        ' space left at either end, including the leading one when the name is off
                        ' but the owner is on.
                        If Len(ThisWaypoint) > 127 Then
                            ThisWaypoint = Mid(ThisWaypoint, 1, 127)
                        End If

                        ThisWaypoint = Trim(ThisWaypoint)

                        ' The comment is built from the same fields under its own set of
                        ' checkboxes. It is trimmed but not cut to a length.
                        UserComment = ""
                        If chkNameInComment.Checked Then
                            UserComment = UserComment & CacheName
                        End If
                        If chkOwnerInComment.Checked Then
                            UserComment = UserComment & " by " & CacheOwner
                        End If
                        If chkDifficultyTerrainInComment.Checked Then
                            UserComment = UserComment & " " & CacheDifficulty & "/" & CacheTerrain
                        End If
                        If chkTypeInComment.Checked Then
                            UserComment = UserComment & " " & CacheType
                        End If
                        If chkSizeInComment.Checked Then
                            UserComment = UserComment & " " & CacheSize
                        End If
                        If chkWaypointCodeInComment.Checked Then
                            UserComment = UserComment & " " & CacheCode
                        End If
                        If chkHintsInComment.Checked Then
                            UserComment = UserComment & " " & CacheHints
                        End If
                        UserComment = Trim(UserComment)

                    Else

                        'For non-cache waypoints, just write out the description and name of the waypoint.

                        ThisWaypoint = Description & ", " & NameAttribute
                        ' On this path the text is not cut to 127 characters. For example, a
                        ' description of "Trailhead" and a name of "WP01" give "Trailhead, WP01".
                        UserComment = GpxWaypointType 'This contains the text from <type> attribute.

                        'Just use default waypoint symbol. 
                        CacheSymbol = 10000

                    End If


                    ' Longitude goes in as x and latitude as y. They are copied into tempx and
                    ' tempy, and LowranceGeoToMer works on those copies. The values the copies
                    ' hold afterwards are the ones that get rounded and written.
                    tempx = CacheLongitudeNumber
                    tempy = CacheLatitudeNumber
                    Call LowranceGeoToMer(tempx, tempy)
                    'Add 0.5 to the coordinate.
                    'This avoids subtracting 10^-8 when converting back to lat/lon.
                    tempx = Int(tempx + 0.5)
                    ' Int rounds down, so adding 0.5 first rounds to the nearest whole number.
                    ' 123.5 becomes 124, and -123.4 becomes Int(-122.9), which is -123.
                    tempy = Int(tempy + 0.5)

                    ' The count starts at 0 on each click, because idWaypoint is a local. It
                    ' counts both cache and non-cache waypoints.
                    idWaypoint = idWaypoint + 1

                    '08/14/2005 bugfix - Waypoint symbols not output correctly.
                    Objects.AddWaypoint(tempx, tempy, ThisWaypoint, _
                    UserComment, 0, CacheSymbol)

                    ' The text row uses the same rounded numbers and the same text that went to
                    ' the .usr record, separated by tabs, for example "1234\t5678\tStand By Me".
                    Print(OutputFile, tempx & vbTab & tempy & vbTab _
                               & ThisWaypoint & vbCrLf)

                End If

                ' Lines between waypoints are ignored until the next "<wpt" sets this flag again.
                InWptSection = False

            End If

            If InWptSection Then

                ' This flag is tracked so that type tags inside the logs block, checked further
                ' down, do not replace the cache's own type.
                If InStr(ThisLine, "<groundspeak:logs>") > 0 Then
                    ProcessingLogs = True
                End If
                If InStr(ThisLine, "</groundspeak:logs>") > 0 Then
                    ProcessingLogs = False
                End If

                ' This flag is tracked so that name tags inside the travel-bug block do not
                ' replace the cache's own name.
                If InStr(ThisLine, "<groundspeak:travelbugs>") > 0 Then
                    ProcessingTravelbugs = True
                End If
                If InStr(ThisLine, "</groundspeak:travelbugs>") > 0 Then
                    ProcessingTravelbugs = False
                End If

                ' The name tag is read twice. CacheCode gets a lower-cased copy, so "GC1ABC"
                ' becomes "gc1abc". NameAttribute below gets the raw text, which is used for
                ' non-cache waypoints.
                If InStr(ThisLine, "<name>") > 0 Then
                    CacheCode = GetItem(ThisLine, "name")
                    CacheCode = CacheCode.ToLower()
                End If

                ' Only the &amp; entity is decoded. Any other entity stays as written in the file.
                If InStr(ThisLine, "<groundspeak:name>") > 0 And Not ProcessingTravelbugs Then
                    CacheName = GetItem(ThisLine, "groundspeak:name")
                    CacheName = CacheName.Replace("&amp;", "&")
                End If

                If InStr(ThisLine, "<groundspeak:placed_by>") > 0 Then
                    CacheOwner = GetItem(ThisLine, "groundspeak:placed_by")
                    CacheOwner = CacheOwner.Replace("&amp;", "&")
                End If

                If InStr(ThisLine, "<groundspeak:difficulty>") > 0 Then
                    CacheDifficulty = GetItem(ThisLine, "groundspeak:difficulty")
                End If

                If InStr(ThisLine, "<groundspeak:terrain>") > 0 Then
                    CacheTerrain = GetItem(ThisLine, "groundspeak:terrain")
                End If

                ' This type text becomes the comment when the waypoint turns out not to be a
                ' cache.
                If InStr(ThisLine, "<type>") > 0 Then
                    'Waypoint type = "Geocache" or "Geocache Found".
                    GpxWaypointType = GetItem(ThisLine, "type")
                End If

                If InStr(ThisLine, "<name>") > 0 Then
                    NameAttribute = GetItem(ThisLine, "name")
                End If

                If InStr(ThisLine, "<desc>") > 0 Then
                    Description = GetItem(ThisLine, "desc")
                End If


                'Use contents of groundspeak:type field to determine cache type.  This text
                'appears in the beginning of the contents of the <groundspeak:cache> tag.

                If InStr(ThisLine, "<groundspeak:type>") > 0 And Not ProcessingLogs Then
                    ' The symbol is chosen from the full type text before the abbreviation below
                    ' shortens it. Any new cache type therefore has to be added to both the symbol
                    ' chains and the Replace list.
                    CacheType = GetItem(ThisLine, "groundspeak:type")

                    'Lowrance software limits total waypoint name to 31 characters.  The cache owner will
                    'always be output so perhaps that should be trimmed to fit instead.

                    If chkUseGeocachingSpecific.Checked Then
                        'Use symbol values generated by GC.com geocaching application.

                        If CacheType = "Traditional Cache" Then
                            ' In this mode the codes are fixed and the combo boxes are ignored.
                            ' 10069 is the code SymbolNameToSymbolType gives TREASURE, 10067 is
                            ' MULTI-TREASURE, and 10065 is GHOST.
                            CacheSymbol = 10069
                        ElseIf CacheType = "Multi-cache" Then
                            CacheSymbol = 10067
                        ElseIf CacheType = "Virtual Cache" Then
                            CacheSymbol = 10065
                        ElseIf CacheType = "Unknown Cache" Then
                            CacheSymbol = 10068
                        ElseIf CacheType = "Event Cache" Then
                            CacheSymbol = 10064
                        ElseIf CacheType = "Letterbox Hybrid" Then
                            CacheSymbol = 10066
                        ElseIf CacheType = "Cache In Trash Out Event" Then
                            CacheSymbol = 10064
                        ElseIf CacheType = "Webcam Cache" Then
                            CacheSymbol = 10070
                        ElseIf CacheType = "Earthcache" Then
                            CacheSymbol = 10062
                        Else
                            CacheSymbol = 10000
                        End If

                    Else
                        'Use symbol values selected by user using comboboxes.
                        If CacheType = "Traditional Cache" Then
                            ' Each box's current text is looked up by name. Typed text that
                            ' matches no symbol gets 10000.
                            CacheSymbol = SymbolNameToSymbolType(cboTraditionalCacheSymbol.Text)
                        ElseIf CacheType = "Multi-cache" Then
                            CacheSymbol = SymbolNameToSymbolType(cboMultiCacheSymbol.Text)
                        ElseIf CacheType = "Virtual Cache" Then
                            CacheSymbol = SymbolNameToSymbolType(cboVirtualCacheSymbol.Text)
                        ElseIf CacheType = "Unknown Cache" Then
                            CacheSymbol = SymbolNameToSymbolType(cboUnknownCacheSymbol.Text)
                        ElseIf CacheType = "Event Cache" Then
                            CacheSymbol = SymbolNameToSymbolType(cboEventCacheSymbol.Text)
                        ElseIf CacheType = "Letterbox Hybrid" Then
                            CacheSymbol = SymbolNameToSymbolType(cboLetterboxHybridSymbol.Text)
                        ElseIf CacheType = "Cache In Trash Out Event" Then
                            CacheSymbol = SymbolNameToSymbolType(cboCitoEventSymbol.Text)
                        ElseIf CacheType = "Webcam Cache" Then
                            CacheSymbol = SymbolNameToSymbolType(cboWebcamCacheSymbol.Text)
                        ElseIf CacheType = "Earthcache" Then
                            CacheSymbol = SymbolNameToSymbolType(cboEarthcacheSymbol.Text)
                        Else
                            ' Any type not listed, such as "Locationless (Reverse) Cache", uses
                            ' the Other box in this mode and 10000 in the fixed mode.
                            CacheSymbol = SymbolNameToSymbolType(cboOtherCacheSymbol.Text)
                        End If
                    End If


                    '18 letters max available if owner omitted, 10 if included.
                    CacheType = CacheType.Replace("&amp;", "&")
                    ' Each full type name is replaced by a short form, so "Traditional Cache"
                    ' becomes "tra" and "Multi-cache" becomes "mul". These short forms are what
                    ' end up in the text and comment.
                    CacheType = CacheType.Replace("Traditional Cache", "tra")
                    CacheType = CacheType.Replace("Multi-cache", "mul")
                    CacheType = CacheType.Replace("Virtual Cache", "vir")
                    CacheType = CacheType.Replace("Unknown Cache", "unk")
                    CacheType = CacheType.Replace("Event Cache", "eve")
                    CacheType = CacheType.Replace("Letterbox Hybrid", "let")
                    CacheType = CacheType.Replace("Cache In Trash Out Event", "cito")
                    CacheType = CacheType.Replace("Locationless (Reverse) Cache", "rev")
                    CacheType = CacheType.Replace("Webcam Cache", "web")
                    CacheType = CacheType.Replace("Earthcache", "ear")

                    ' Four characters are allowed so that "cito" survives. Any type left longer,
                    ' meaning one not in the list above, is shown as "???".
                    If Len(CacheType) > 4 Then
                        CacheType = "???"
                    End If

                End If

                If InStr(ThisLine, "<groundspeak:container>") > 0 Then
                    ' Sizes shrink to three letters in the same way: "Small" becomes "sma" and
                    ' "Not chosen" becomes "unk". Anything still longer than three characters
                    ' becomes "???".
                    CacheSize = GetItem(ThisLine, "groundspeak:container")
                    CacheSize = CacheSize.Replace("&amp;", "&")
                    CacheSize = CacheSize.Replace("Micro", "mic")
                    CacheSize = CacheSize.Replace("Regular", "reg")
                    CacheSize = CacheSize.Replace("Virtual", "vir")
                    CacheSize = CacheSize.Replace("Not chosen", "unk")
                    CacheSize = CacheSize.Replace("Other", "oth")
                    CacheSize = CacheSize.Replace("Small", "sma")
                    CacheSize = CacheSize.Replace("Large", "lar")

                    If Len(CacheSize) > 3 Then
                        CacheSize = "???"
                    End If

                End If


                If InStr(ThisLine, "<groundspeak:encoded_hints>") > 0 Then
                    ' Hints are stored as read from the tag and are added only when a hints
                    ' checkbox is on.
                    CacheHints = GetItem(ThisLine, "groundspeak:encoded_hints")
                End If

            End If
        Loop

        ' Both input and text output are closed before the .usr file is written. The Case Else
        ' path in Oops resumes back into this flow, so these lines are also reached after a
        ' mid-file error.
        FileClose(InputFile)
        FileClose(OutputFile)

        ' The .usr file goes to the path in txtFileOut, which is chosen separately from the .txt
        ' path derived from the input name.
        Objects.Write(txtFileOut.Text)

        Me.Cursor = Cursors.Arrow
        MsgBox("Done processing " & idWaypoint & " waypoints.")

        Exit Sub

Oops:

        ' Only the first two cases leave the method without resuming. After them, execution falls
        ' through to End Sub.
        Select Case ErrorLocation

            Case "Opening input file"

                ' Nothing has been opened yet, so only the cursor needs restoring.
                MsgBox("Error opening input file.  Check if the filename is valid.")
                Me.Cursor = Cursors.Arrow
                Err.Clear()

            Case "Opening output file"

                MsgBox("Error opening output file.")
                Me.Cursor = Cursors.Arrow
                Err.Clear()
                ' The input file is already open at this point and is closed so its file number is
                ' freed.
                FileClose(InputFile)


            Case Else

                MsgBox(Err.Description & "  Output file may be corrupted.")
                Err.Clear()
                ' Resume Next continues at the statement after the one that failed. The loop
                ' carries on, and the remaining waypoints are still written.
                Resume Next

        End Select


    End Sub

    ''' <summary>
    ''' Returns the code for a symbol name by exact string comparison. Names at list positions 0 to
    ''' 43 give 10000 plus their position, for example STOP SIGN gives 10015. Later names follow the
    ''' values listed in MakeSymbolList.
    ''' </summary>
    Private Function SymbolNameToSymbolType(ByVal SymbolName As String) As Integer


        If SymbolName = "WAYPOINT_1" Then Return 10000
        If SymbolName = "WAYPOINT_2" Then Return 10001
        If SymbolName = "WAYPOINT_3" Then Return 10002
        If SymbolName = "X_1" Then Return 10003
        If SymbolName = "X_2" Then Return 10004
        If SymbolName = "X_3" Then Return 10005
        If SymbolName = "CROSS" Then Return 10006
        If SymbolName = "HOUSE" Then Return 10007
        If SymbolName = "CAR" Then Return 10008
        If SymbolName = "STORE" Then Return 10009
        If SymbolName = "GAS" Then Return 10010
        If SymbolName = "FORK SPOON" Then Return 10011
        If SymbolName = "PHONE" Then Return 10012
        If SymbolName = "PLANE" Then Return 10013
        If SymbolName = "EXIT" Then Return 10014
        If SymbolName = "STOP SIGN" Then Return 10015
        If SymbolName = "EXCLAMATION" Then Return 10016
        If SymbolName = "TRAFFIC_LIGHT" Then Return 10017
        If SymbolName = "FLAG" Then Return 10018
        If SymbolName = "MAN" Then Return 10019
        If SymbolName = "RESTROOMS" Then Return 10020
        If SymbolName = "TREE" Then Return 10021
        If SymbolName = "MOUNTAINS" Then Return 10022
        If SymbolName = "CAMPSITE" Then Return 10023
        If SymbolName = "PICNIC TABLE" Then Return 10024
        If SymbolName = "DEER" Then Return 10025
        If SymbolName = "DEER TRACKS" Then Return 10026
        If SymbolName = "TURKEY TRACKS" Then Return 10027
        If SymbolName = "TREE STAND" Then Return 10028
        If SymbolName = "BRIDGE" Then Return 10029
        If SymbolName = "SKULL" Then Return 10030
        If SymbolName = "FISH" Then Return 10031
        If SymbolName = "TWO FISH" Then Return 10032
        If SymbolName = "DIVE FLAG" Then Return 10033
        If SymbolName = "WRECK" Then Return 10034
        If SymbolName = "ANCHOR" Then Return 10035
        If SymbolName = "BOAT" Then Return 10036
        If SymbolName = "BOAT RAMP" Then Return 10037
        If SymbolName = "FLAG BUOY" Then Return 10038
        If SymbolName = "DAM" Then Return 10039
        If SymbolName = "SWIMMER" Then Return 10040
        If SymbolName = "PIER" Then Return 10041
        If SymbolName = "X IN SQUARE" Then Return 10042
        If SymbolName = "DOT" Then Return 10043
        ' Both "-" separators map to 10000. The first matching test returns, so the second "-"
        ' test never decides anything.
        If SymbolName = "-" Then Return 10000
        If SymbolName = "EARTH CACHE" Then Return 10062
        If SymbolName = "EARTH FLAG" Then Return 10063
        If SymbolName = "NOTE" Then Return 10064
        If SymbolName = "GHOST" Then Return 10065
        If SymbolName = "LETTER" Then Return 10066
        If SymbolName = "MULTI-TREASURE" Then Return 10067
        If SymbolName = "QUESTION MARK" Then Return 10068
        If SymbolName = "TREASURE" Then Return 10069
        If SymbolName = "WEBCAM" Then Return 10070
        If SymbolName = "-" Then Return 10000
        If SymbolName = "SUN" Then Return 10071
        If SymbolName = "NOTE_2" Then Return 10072
        If SymbolName = "CAMERA" Then Return 10073
        If SymbolName = "STAR" Then Return 10074
        If SymbolName = "MUG" Then Return 10075
        If SymbolName = "BOOKS" Then Return 10076
        If SymbolName = "HISTORICAL" Then Return 10077
        If SymbolName = "TOOLS" Then Return 10078
        If SymbolName = "HEART" Then Return 10079
        If SymbolName = "ARENA" Then Return 10080
        If SymbolName = "GOLF" Then Return 10081
        If SymbolName = "MONEY" Then Return 10082

        ' Empty text, typed text and any name not listed above all fall back to 10000, the
        ' WAYPOINT_1 code.
        Return 10000

    End Function

    ''' <summary>
    ''' Closing raises the Closed event, so SaveWindowState still runs when the user leaves through
    ''' this button.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    ''' <summary>
    ''' Picking an input file also proposes an output path next to it. The user can still change
    ''' that path with the output button.
    ''' </summary>
    Private Sub cmdChooseFileIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChooseFileIn.Click

        Dim FileName As String
        Dim openFileDialog1 As New OpenFileDialog

        openFileDialog1.Filter = "gpx files (*.gpx)|*.gpx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            FileName = openFileDialog1.FileName
            txtFileIn.Text = FileName
            ' The last three characters are swapped for "usr", so "C:\maps\park.gpx" becomes
            ' "C:\maps\park.usr".
            txtFileOut.Text = Mid(FileName, 1, Len(FileName) - 3) & "usr"
        End If

    End Sub

    Private Sub cmdChooseFileOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChooseFileOut.Click

        Dim saveFileDialog1 As New SaveFileDialog

        ' The chosen path is only stored in txtFileOut here. cmdConvert_Click writes the file to
        ' it.
        saveFileDialog1.Filter = "Lowrance usr files (*.usr)|*.usr|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True

        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtFileOut.Text = saveFileDialog1.FileName
        End If

    End Sub

    ''' <summary>
    ''' In fixed-symbol mode cmdConvert_Click ignores the ten boxes, so they are disabled to show
    ''' that. Restoring this checkbox in LoadWindowState runs this handler too.
    ''' </summary>
    Private Sub chkUseGeocachingSpecific_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseGeocachingSpecific.CheckedChanged
        If chkUseGeocachingSpecific.Checked Then
            cboTraditionalCacheSymbol.Enabled = False
            cboMultiCacheSymbol.Enabled = False
            cboVirtualCacheSymbol.Enabled = False
            cboUnknownCacheSymbol.Enabled = False
            cboEventCacheSymbol.Enabled = False
            cboLetterboxHybridSymbol.Enabled = False
            cboCitoEventSymbol.Enabled = False
            cboWebcamCacheSymbol.Enabled = False
            cboEarthcacheSymbol.Enabled = False
            cboOtherCacheSymbol.Enabled = False
        Else
            cboTraditionalCacheSymbol.Enabled = True
            cboMultiCacheSymbol.Enabled = True
            cboVirtualCacheSymbol.Enabled = True
            cboUnknownCacheSymbol.Enabled = True
            cboEventCacheSymbol.Enabled = True
            cboLetterboxHybridSymbol.Enabled = True
            cboCitoEventSymbol.Enabled = True
            cboWebcamCacheSymbol.Enabled = True
            cboEarthcacheSymbol.Enabled = True
            cboOtherCacheSymbol.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This form-level flag is False when the form is created. All ten boxes share it, so a single
    ''' notice covers every box.
    ''' </summary>
    Dim bSupportedCheck As Boolean
    ''' <summary>
    ''' The warning is shown at most once per run, because bSupportedCheck stays true afterwards. It
    ''' is decided from the position chosen in the box that raised the event. "EARTH CACHE" is the
    ''' 46th item, index 45, so the "-" at index 44 does not warn.
    ''' </summary>
    Private Sub CheckSupportedSymbol(ByVal MyComboBox As Object)
        'All symbols below "EARTH CACHE" will not be supported on all units.
        If bSupportedCheck = False Then

            Dim index As Integer

            ' MyComboBox is typed Object, so FindString and SelectedIndex are resolved at run
            ' time. Option Strict Off allows that late binding.
            index = MyComboBox.FindString("EARTH CACHE")

            ' With nothing selected, SelectedIndex is -1, which is below 45, so no notice is
            ' shown.
            If (MyComboBox.SelectedIndex >= index) Then
                bSupportedCheck = True
                MsgBox("Symbols below 'DOT' may not be supported on all GPS units.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every symbol box passes its sender, so the check reads the position in the box that actually
    ''' changed.
    ''' </summary>
    Private Sub cboTraditionalCacheSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTraditionalCacheSymbol.SelectedIndexChanged
        CheckSupportedSymbol(sender)
    End Sub
    Private Sub cboMultiCacheSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMultiCacheSymbol.SelectedIndexChanged
        CheckSupportedSymbol(sender)
    End Sub
    Private Sub cboVirtualCacheSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVirtualCacheSymbol.SelectedIndexChanged
        CheckSupportedSymbol(sender)
    End Sub
    Private Sub cboLetterboxHybridSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLetterboxHybridSymbol.SelectedIndexChanged
        CheckSupportedSymbol(sender)
    End Sub
    Private Sub cboEventCacheSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEventCacheSymbol.SelectedIndexChanged
        CheckSupportedSymbol(sender)
    End Sub
    Private Sub cboUnknownCacheSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUnknownCacheSymbol.SelectedIndexChanged
        CheckSupportedSymbol(sender)
    End Sub
    Private Sub cboCitoEventSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCitoEventSymbol.SelectedIndexChanged
        CheckSupportedSymbol(sender)
    End Sub
    Private Sub cboWebcamCacheSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWebcamCacheSymbol.SelectedIndexChanged
        CheckSupportedSymbol(sender)
    End Sub
    Private Sub cboEarthcacheSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEarthcacheSymbol.SelectedIndexChanged
        CheckSupportedSymbol(sender)
    End Sub
    Private Sub cboOtherCacheSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOtherCacheSymbol.SelectedIndexChanged
        CheckSupportedSymbol(sender)
    End Sub

    ''' <summary>
    ''' Builds the text preview from fixed sample values, in the same order and with the same
    ''' separators that cmdConvert_Click uses. It leaves out the 127-character cut.
    ''' </summary>
    Private Sub MakeSampleWaypointText()

        Dim samplewpttext As String

        If chkNameInText.Checked Then
            ' The variable starts as Nothing, and & treats Nothing as an empty string. If every
            ' box is unchecked, Trim returns an empty string.
            samplewpttext = samplewpttext & "Stand By Me"
        End If
        If chkOwnerInText.Checked Then
            samplewpttext = samplewpttext & " by trailwalker"
        End If
        If chkDifficultyTerrainInText.Checked Then
            samplewpttext = samplewpttext & " 2.5/2.5"
        End If
        If chkTypeInText.Checked Then
            samplewpttext = samplewpttext & " tra"
        End If
        If chkSizeInText.Checked Then
            samplewpttext = samplewpttext & " reg"
        End If
        If chkWaypointCodeInText.Checked Then
            samplewpttext = samplewpttext & " gchjvt"
        End If
        If chkHintsInText.Checked Then
            samplewpttext = samplewpttext & " In a stump on east side of trail."
        End If

        ' Trim removes the leading space left when the name is off. With only the owner checked,
        ' the preview begins "by" rather than " by".
        samplewpttext = Trim(samplewpttext)
        txtSampleWaypointText.Text = samplewpttext

    End Sub

    ''' <summary>
    ''' Builds the comment preview from the same sample values, controlled by the comment
    ''' checkboxes.
    ''' </summary>
    Private Sub MakeSampleWaypointComment()

        Dim samplewptcomment As String

        If chkNameInComment.Checked Then
            samplewptcomment = samplewptcomment & "Stand By Me"
        End If
        If chkOwnerInComment.Checked Then
            samplewptcomment = samplewptcomment & " by trailwalker"
        End If
        If chkDifficultyTerrainInComment.Checked Then
            samplewptcomment = samplewptcomment & " 2.5/2.5"
        End If
        If chkTypeInComment.Checked Then
            samplewptcomment = samplewptcomment & " tra"
        End If
        If chkSizeInComment.Checked Then
            samplewptcomment = samplewptcomment & " reg"
        End If
        If chkWaypointCodeInComment.Checked Then
            samplewptcomment = samplewptcomment & " gchjvt"
        End If
        If chkHintsInComment.Checked Then
            samplewptcomment = samplewptcomment & " In a stump on east side of trail."
        End If

        samplewptcomment = Trim(samplewptcomment)
        txtSampleWaypointComment.Text = samplewptcomment

    End Sub

    ''' <summary>
    ''' Each text checkbox handler rebuilds the whole text preview rather than editing it in place,
    ''' so the preview always matches all current boxes.
    ''' </summary>
    Private Sub chkNameInText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNameInText.CheckedChanged
        MakeSampleWaypointText()
    End Sub

    Private Sub chkOwnerInText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOwnerInText.CheckedChanged
        MakeSampleWaypointText()
    End Sub

    Private Sub chkDifficultyTerrainInText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDifficultyTerrainInText.CheckedChanged
        MakeSampleWaypointText()
    End Sub

    Private Sub chkTypeInText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTypeInText.CheckedChanged
        MakeSampleWaypointText()
    End Sub

    Private Sub chkSizeInText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSizeInText.CheckedChanged
        MakeSampleWaypointText()
    End Sub

    Private Sub chkWaypointCodeInText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWaypointCodeInText.CheckedChanged
        MakeSampleWaypointText()
    End Sub

    Private Sub chkHintsInText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHintsInText.CheckedChanged
        MakeSampleWaypointText()
    End Sub

    ''' <summary>
    ''' The comment checkbox handlers rebuild only the comment preview, since the text preview does
    ''' not depend on them.
    ''' </summary>
    Private Sub chkNameInComment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNameInComment.CheckedChanged
        MakeSampleWaypointComment()
    End Sub

    Private Sub chkOwnerInComment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOwnerInComment.CheckedChanged
        MakeSampleWaypointComment()
    End Sub

    Private Sub chkDifficultyTerrainInComment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDifficultyTerrainInComment.CheckedChanged
        MakeSampleWaypointComment()
    End Sub

    Private Sub chkTypeInComment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTypeInComment.CheckedChanged
        MakeSampleWaypointComment()
    End Sub

    Private Sub chkSizeInComment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSizeInComment.CheckedChanged
        MakeSampleWaypointComment()
    End Sub

    Private Sub chkWaypointCodeInComment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWaypointCodeInComment.CheckedChanged
        MakeSampleWaypointComment()
    End Sub

    Private Sub chkHintsInComment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHintsInComment.CheckedChanged
        MakeSampleWaypointComment()
    End Sub

End Class
