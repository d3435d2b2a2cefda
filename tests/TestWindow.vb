Imports System.Reflection

'Each test opens forms of its own; run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens Form1 as the program does, from a fresh start, and closes the program's message boxes as
''' they come, keeping what each one said, so a test can go on past a MsgBox.
''' </summary>
Friend Class TestWindow
    Implements IDisposable

    Public Shared ReadOnly SettingsFile As String = Path.Combine(Application.StartupPath, "GpxToUsr.dat")
    Public Shared ReadOnly Sample As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.gpx"))

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Window As Form1
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    ''' <summary>Shows Form1; with Fresh, no choices of an earlier run are left to load.</summary>
    Public Sub New(Optional ByVal Fresh As Boolean = True)
        If Fresh Then File.Delete(SettingsFile)
        Ticker.Start()
        Window = New Form1
        Window.Show()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each Box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not TypeOf Box Is Form1 Then
                'The message box keeps its text in a field of its own type.
                Messages.Add(String.Concat(From Field In Box.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                                           Where Field.FieldType Is GetType(String) Select CStr(Field.GetValue(Box))))
                Box.Close()
            End If
        Next
    End Sub

    ''' <summary>The ten symbol combo boxes, one a cache type.</summary>
    Public ReadOnly Property SymbolBoxes As ComboBox()
        Get
            With Window
                Return { .cboTraditionalCacheSymbol, .cboMultiCacheSymbol, .cboVirtualCacheSymbol, .cboLetterboxHybridSymbol,
                         .cboEventCacheSymbol, .cboUnknownCacheSymbol, .cboCitoEventSymbol, .cboWebcamCacheSymbol,
                         .cboEarthcacheSymbol, .cboOtherCacheSymbol}
            End With
        End Get
    End Property

    ''' <summary>Converts the GPX text through the window and returns the folder it worked in.</summary>
    Public Function Convert(ByVal Gpx As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Path.Combine(Folder, "caches.gpx"), Gpx)
        Window.txtFileIn.Text = Path.Combine(Folder, "caches.gpx")
        Window.txtFileOut.Text = Path.Combine(Folder, "caches.usr")
        Window.cmdConvert.PerformClick()
        Return Folder
    End Function

    ''' <summary>Name, comment and symbol of each waypoint in a .usr file.</summary>
    Public Shared Function ReadWaypoints(ByVal UsrFile As String) As List(Of Tuple(Of String, String, Integer))
        Dim Found As New List(Of Tuple(Of String, String, Integer))
        Using Reader As New BinaryReader(File.OpenRead(UsrFile), Text.Encoding.ASCII)
            Reader.ReadBytes(4)
            Dim Count As Integer = Reader.ReadInt16()
            For i As Integer = 1 To Count
                Reader.ReadBytes(14)
                Dim Name As New String(Reader.ReadChars(Reader.ReadInt32()))
                Dim Comment As New String(Reader.ReadChars(Reader.ReadInt32()))
                Reader.ReadInt32()
                Found.Add(Tuple.Create(Name, Comment, Reader.ReadInt32()))
                Reader.ReadInt16()
            Next
        End Using
        Return Found
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Close()
        Window.Dispose()
        Ticker.Dispose()
    End Sub

End Class
