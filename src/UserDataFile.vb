' Collects waypoints in memory and serialises them to a binary file. The file holds a version
' pair, the waypoint count, one record per waypoint, and then route, icon and trail counts.
' AddWaypoint calls must all happen before Write, which writes every waypoint added so far.
' Routes, icons and trails are never added, so their counts are written as zero.
Option Strict Off

Public Class UserDataFile

    ''' <summary>
    ''' Fields are written in the order Write emits them, which puts Y before X rather than
    ''' following this declaration order.
    ''' </summary>
    Private Structure Waypoint
        Dim ObjectID As Short
        Dim Y As Integer        'Binary Mercator
        Dim X As Integer        'Binary Mercator
        Dim Altitude As Integer
        Dim Name As String
        Dim Comment As String
        Dim Time As Integer
        Dim SymbolID As Integer
        Dim Type As Short
    End Structure

    Private MajorVersion As Short = 2
    Private MinorVersion As Short = 0

    ''' <summary>
    ''' A Short counter. Adding waypoint 32768 would overflow on the narrowing assignment.
    ''' </summary>
    Private NumWaypoints As Short = 0
    Private NumRoutes As Short = 0
    Private NumIcons As Short = 0
    Private NumTrails As Short = 0

    Private Waypoints() As Waypoint

    Public Sub AddWaypoint(ByVal X As Long, ByVal Y As Long, ByVal Name As String, ByVal Comment As String, _
                            ByVal Time As Integer, ByVal SymbolID As Long)

        NumWaypoints = NumWaypoints + 1
        ' Grows the array by one element each call, so a waypoint's array index equals its
        ' ObjectID.
        ReDim Preserve Waypoints(NumWaypoints - 1)
        With Waypoints(NumWaypoints - 1)
            .ObjectID = NumWaypoints - 1
            ' The Long arguments are narrowed to Integer, which throws for values outside the
            ' Integer range. Altitude is never set and stays 0.
            .X = X
            .Y = Y
            .Name = Name
            .Comment = Comment
            .Time = Time
            .SymbolID = SymbolID
            .Type = 0
        End With

    End Sub

    Public Sub Write(ByVal Filename As String)

        Dim FileNumber As Byte
        Dim Index As Long
        Dim j As Long
        Dim NumChars As Integer
        Dim CommentLen As Integer

        ' Opening in Output mode and closing again empties any existing file. Binary mode alone
        ' would leave stale bytes past the new end.
        FileNumber = FreeFile
        FileOpen(FileNumber, Filename, OpenMode.Output)
        FileClose(FileNumber)

        FileNumber = FreeFile
        FileOpen(FileNumber, Filename, OpenMode.Binary, OpenAccess.Write)
        ' Shorts take 2 bytes and Integers take 4.
        FilePut(FileNumber, MajorVersion)
        FilePut(FileNumber, MinorVersion)

        FilePut(FileNumber, NumWaypoints)

        For Index = 0 To NumWaypoints - 1

            NumChars = Len(Waypoints(Index).Name)
            CommentLen = Len(Waypoints(Index).Comment)

            FilePut(FileNumber, Waypoints(Index).ObjectID)
            FilePut(FileNumber, Waypoints(Index).Y)
            FilePut(FileNumber, Waypoints(Index).X)
            FilePut(FileNumber, Waypoints(Index).Altitude)
            ' The name is stored as an Integer character count followed by its characters, written
            ' one at a time. The comment uses the same layout.
            FilePut(FileNumber, NumChars)
            For j = 1 To Len(Waypoints(Index).Name) : FilePut(FileNumber, Mid(Waypoints(Index).Name, j, 1), , False) : Next
            FilePut(FileNumber, CommentLen)
            For j = 1 To Len(Waypoints(Index).Comment) : FilePut(FileNumber, Mid(Waypoints(Index).Comment, j, 1), , False) : Next
            FilePut(FileNumber, Waypoints(Index).Time)
            FilePut(FileNumber, Waypoints(Index).SymbolID)
            FilePut(FileNumber, Waypoints(Index).Type)

        Next Index

        ' Trailer of three Short counts, all zero.
        FilePut(FileNumber, NumRoutes)
        FilePut(FileNumber, NumIcons)
        FilePut(FileNumber, NumTrails)

        FileClose(FileNumber)

    End Sub

End Class
