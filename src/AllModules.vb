''' <summary>
''' Starts the program by building a Form1 and handing it to the Windows Forms message loop, and
''' supplies helpers that pull values out of GPX text and convert longitude/latitude degrees to and
''' from spherical Mercator metres. The string helpers report a failure with a message box and
''' return Nothing; the Mercator pair are exact inverses and return their results by overwriting
''' their ByRef arguments.
''' </summary>
Module MainModule

    Dim pMainInterface As Form1 = Nothing

    ''' <summary>
    ''' The module constructor runs before Main, so the form already exists when Application.Run
    ''' receives it.
    ''' </summary>
    Sub New()
        pMainInterface = New Form1()
    End Sub

    Public Sub Finalize()
        pMainInterface.Dispose()
        pMainInterface = Nothing
    End Sub

    Public Sub Main()
        ' Blocks until the form closes.
        Application.Run(pMainInterface)
    End Sub

End Module

Module CommonUtils

    Public Const LOWRANCE_SEMIMINOR As Double = 6356752.3142
    Public Const NAVIONICS_SEMIMINOR As Integer = 6378388
    Public Const DEG_TO_RAD As Double = 0.0174532925199433
    Public Const HALF_PI As Double = 1.5707963267949
    Public Const PI As Double = 3.14159265358979
    Public Const RAD_TO_DEG As Double = 57.2957795130823

    '''Pulls stuff from XML strings
    Public Function GetQuotedItem(ByVal WholeStr As String, ByVal ItemName As String) As String
        Dim BetweenStr As String
        Dim StartItem As Long
        Dim StartQuote As Long
        Dim i As Long

        ' On a missing item the function exits without assigning a result, so the caller gets
        ' Nothing.
        If InStr(WholeStr, ItemName) = 0 Then
            MsgBox("Error reading GPX file--ItemName not found in string.")
            Exit Function
        End If
        StartItem = InStr(WholeStr, ItemName) + Len(ItemName)
        ' The quote must come right after ItemName, so ItemName has to include the equals sign:
        ' for `<trkpt lat="45.1" lon="-7.2">` and ItemName `lat=`, the result is 45.1.
        If Mid(WholeStr, StartItem, 1) = """" Then
            StartQuote = StartItem
        Else
            MsgBox("Error reading GPX file--Quote character not found where expected.")
            Exit Function
        End If

        ' Without a closing quote, everything to the end of the string is returned.
        For i = StartQuote + 1 To Len(WholeStr)
            BetweenStr = Mid(WholeStr, i, 1)
            If BetweenStr = """" Then Exit For
            GetQuotedItem = GetQuotedItem & BetweenStr
        Next i

    End Function

    '''Pulls stuff from XML strings
    Public Function GetItem(ByVal WholeStr As String, ByVal ItemName As String) As String
        Dim StartItem As Long
        Dim EndItem As Long
        Dim StartItemName As String
        Dim EndItemName As String

        StartItemName = "<" & ItemName & ">"
        EndItemName = "</" & ItemName & ">"

        If InStr(WholeStr, StartItemName) = 0 Then
            MsgBox("Error reading GPX file--StartItemName not found in string.")
            Exit Function
        End If
        StartItem = InStr(WholeStr, StartItemName) + Len(StartItemName)
        ' The end tag is searched from the start of the string. When it is absent, InStr gives 0,
        ' so EndItem becomes -1.
        EndItem = InStr(WholeStr, EndItemName) - 1

        ' No EndItemName for <trkpt from GPX file
        If EndItem = -1 Then EndItem = Len(WholeStr)

        ' For `<ele>12.5</ele>` and ItemName ele: StartItem = 1 + 5 = 6, EndItem = 10 - 1 = 9,
        ' length 9 - 6 + 1 = 4, giving 12.5.
        GetItem = Mid(WholeStr, StartItem, EndItem - StartItem + 1)

    End Function

    Public Function LowranceGeoToMer(ByRef X As Double, ByRef Y As Double) As Boolean
        ' Y = R·ln(tan((lat + π/2)/2)), with R the semi-minor axis used as a sphere radius;
        ' latitude 0 gives ln(tan(π/4)) = 0.
        Y = LOWRANCE_SEMIMINOR * Math.Log(Math.Tan((Y * DEG_TO_RAD + HALF_PI) * 0.5))
        X = X * DEG_TO_RAD * LOWRANCE_SEMIMINOR
    End Function

    Public Function LowranceMerToGeo(ByRef X As Double, ByRef Y As Double) As Boolean
        ' Inverse of LowranceGeoToMer: Y = 0 gives 2·atan(1) − π/2 = 0 degrees.
        Y = (((2 * Math.Atan(Math.Exp(Y / LOWRANCE_SEMIMINOR))) - HALF_PI) / DEG_TO_RAD)
        X = (X / (LOWRANCE_SEMIMINOR * DEG_TO_RAD))
    End Function

End Module
