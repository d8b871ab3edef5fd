' Holds shared module-level state: drawing bitmaps and their Graphics objects, three 32 by 24
' grids of cell records with matching integer grids, fixed-size tile, tileset and animation
' tables, and editing and status flags. Its only routine, LoadAnimLst, reads anim.lst from the
' startup folder. It splits each pipe-separated line into five integers, stores them by position
' in AnimList, and shrinks AnimTot to the number of entries actually read. Every member is Public,
' so any code in the program can read or change it.
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Module Map

#Region "Declarations"
    ''' <summary>
    ''' Declared without bounds, so it holds Nothing until it is sized with ReDim.
    ''' </summary>
    Public iTile() As Tile_Info
    ''' <summary>
    ''' VB upper bounds are inclusive, so this table and the other (1024) tables hold 1025 entries,
    ''' indexed 0 to 1024.
    ''' </summary>
    Public TileMapInfo(1024) As Tile_Info
    Public bmpLayer1 As Bitmap
    Public bmpLayer2 As Bitmap
    Public bmpTiles, bmpTilesT As Bitmap
    Public bmpMiniMap As Bitmap
    Public bmpMiniMap1 As Bitmap
    Public bmpMiniMap2 As Bitmap
    Public bmpMap As Bitmap
    Public gMiniMap As Graphics
    Public bmplTileUse As Bitmap
    Public bmprTileuse As Bitmap
    Public bmpEraser As Bitmap
    Public bmpF1 As Bitmap
    Public bmpF2 As Bitmap
    Public bmpF3 As Bitmap
    Public bmpF4 As Bitmap
    Public bmpAnim As Bitmap
    Public bmpBTile As Bitmap
    Public BTile As Graphics
    Public bmpBB As Bitmap
    Public bmpBB_Tile As Bitmap
    Public lUse As Graphics
    Public rUse As Graphics
    Public eraser As Graphics
    Public bb As Graphics
    Public bb1 As Graphics
    Public bb2 As Graphics
    Public bb_Tile As Graphics
    Public bMM As Graphics
    Public bMM1 As Graphics
    Public bMM2 As Graphics
    Public bbA As Graphics
    Public Anim As Graphics
    Public F1 As Graphics
    Public F2 As Graphics
    Public F3 As Graphics
    Public F4 As Graphics
    Public bbf1 As Graphics
    Public bbf2 As Graphics
    Public bbf3 As Graphics
    Public bbf4 As Graphics
    Public g As Graphics
    Public gTiles As Graphics
    Public gSel As Graphics
    Public gSel_R As Graphics
    ''' <summary>
    ''' Indices run 0 to 31 and 0 to 23, giving 32 by 24 cells; iLayer1, iLayer2 and the three
    ''' integer grids below share this shape.
    ''' </summary>
    Public iMap(31, 23) As Map_Info
    Public iLayer1(31, 23) As Map_Info
    Public iLayer2(31, 23) As Map_Info
    ''' <summary>
    ''' In this declaration form all three arrays are Integer.
    ''' </summary>
    Public iMapTileset(31, 23), iMapTileset1(31, 23), iMapTileset2(31, 23) As Integer
    Public Tileset(999) As iTileset
    Public iMap_Info(1024) As Tile_Info
    Public bAnim As Boolean = False
    ''' <summary>
    ''' Starts at 256 and sizes the line buffer in LoadAnimLst; after a load it holds the last valid
    ''' AnimList index.
    ''' </summary>
    Public AnimTot As Integer = 256
    Public AnimList(1024) As iAnim
    Public tileCount As Integer
    Public lSelected As Integer
    Public rSelected As Integer
    Public mapName As String
    Public tXOff As Integer
    Public tYOff As Integer
    Public nF1, nF2, nF3, nF4 As Integer
    Public bNoEvents As Boolean = False
    Public bDirty As Boolean = False
    Public bTileDirty As Boolean = False
    Public bMapDirty As Boolean = False
    Public bLoading As Boolean = True
    Public bMapRefresh As Boolean = False
    Public bGrid As Boolean = True
    Public brushSize As Integer = 1
    Public bPen As Boolean = True
    Public bFill As Boolean = False
    Public bErase As Boolean = False
    Public bClip As Boolean = False
    Public bGround As Boolean = True
    Public bLayer1 As Boolean = False
    Public bLayer2 As Boolean = False
    Public Offset As Integer = 256
    Public TransmuteScript As String
    Public bLoadmap As Boolean = False
    Public bShowDialog As Boolean = False

#End Region

    Public Sub LoadAnimLst()
        Try
            Dim sTemp As String = "|"
            Dim delims() As Char = sTemp.ToCharArray()
            Dim bits() As String = Nothing
            Dim item As String
            Dim x, i, col As Integer
            Dim file As String = Application.StartupPath + "\anim.lst"
            ' Sized from AnimTot as it stands at call time, so with the default it has 257 slots,
            ' but a second call is sized by whatever the previous load left.
            Dim a(AnimTot) As String
            ' File number 1 is fixed, so the call fails if that number is already open.
            FileOpen(1, file, OpenMode.Input)
            ' The first line holds the highest index, and the loop below reads AnimTot + 1 entries,
            ' 0 to AnimTot inclusive, or as many as there are lines.
            AnimTot = LineInput(1)
            While Not EOF(1)
                a(i) = LineInput(1)
                i += 1
            End While
            FileClose(1)
            ' Keeps AnimTot within the lines actually read: a header of 10 with 5 entry lines
            ' gives i = 5 and AnimTot = 4, and a header with nothing after it gives -1, so the
            ' loop below does nothing. Lines beyond the header's count are read into the buffer
            ' but never parsed.
            If AnimTot > i - 1 Then AnimTot = i - 1
            For x = 0 To AnimTot
                ' Fields are taken by position, so "3|10|11|12|13" sets num to 3 and f1 to f4 to
                ' 10 through 13. Fields past the fifth are ignored, and a short line leaves that
                ' entry's remaining fields unchanged.
                bits = a(x).Split(delims)
                For Each item In bits
                    Select Case col
                        Case 0
                            AnimList(x).num = item
                        Case 1
                            AnimList(x).f1 = item
                        Case 2
                            AnimList(x).f2 = item
                        Case 3
                            AnimList(x).f3 = item
                        Case 4
                            AnimList(x).f4 = item
                    End Select
                    col += 1
                Next
                ' Reset so the next line's first field goes to num again.
                col = 0
            Next
        Catch ex As Exception
            ' Any failure, such as a missing file, a non-numeric field or more than 257 lines, ends
            ' the whole application.
            MsgBox("Failed to load animation list" & vbCrLf & ex.ToString)
            End
        End Try
    End Sub

    Public Structure Map_Info
        Public Name As String
        Public num As String
        Public clip As Boolean
    End Structure

    Public Structure Tile_Info
        Public x As Integer
        Public y As Integer
        Public xLoc As Integer
        Public yLoc As Integer
        Public Num As String
        Public Clip As Boolean
        Public bEvent As Boolean
        Public tileEvent As Integer
        Public Anim As Boolean
    End Structure

    Public Structure iTileset
        Public Filename As String
    End Structure

    Public Structure iAnim
        Public f1 As Integer
        Public f2 As Integer
        Public f3 As Integer
        Public f4 As Integer
        Public num As Integer
    End Structure

End Module
