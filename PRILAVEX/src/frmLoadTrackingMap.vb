' Shows a map image built by a remote utilities object, marked with the points and names a caller
' supplies, and lets the user pan, zoom by links, or drag a box to zoom. A caller sets the points
' with SetMappingContext and then calls DisplayMap. DisplayMap sends the points, the current
' centre and width, and any pending pan, zoom or box request. It reads back the image and the new
' centre and width, then clears the pending inputs so each one applies once. The link and mouse
' handlers set one pending input and call DisplayMap. Text comparison makes the Select Case
' matches on control names case-insensitive.
Option Compare Text
Option Strict Off

Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing
Imports BridaLin
Public Class frmLoadTrackingMap
    Inherits frmTFBase

#Region "Properties"

    Public Enum MapIcon
        RedTruck = 1
        GreenTruck = 1
    End Enum
    ''' <summary>
    ''' Parallel arrays: the point at each index is labelled by the name at the same index, and
    ''' SetMappingContext requires equal lengths.
    ''' </summary>
    Private mstrPoints() As String
    Private mstrPointNames() As String
    Private mintMapIcon As MapIcon
    ''' <summary>
    ''' Zero until the first DisplayMap; after that they hold what the server last returned and are
    ''' sent back on every request, so pan and zoom act on the view being shown.
    ''' </summary>
    Private mdecCenterLat As Decimal  ' output
    Private mdecCenterLon As Decimal  ' output
    Private mdecDistAcross As Decimal ' output
    ''' <summary>
    ''' Reset to an empty string in DisplayMap's Finally block, so a pan or zoom is sent only once.
    ''' </summary>
    Private mstrPanDirection As String ' input (N, NE, E, SE, S, SW, W, NW)
    Private mstrZoomOperation As String ' input (Zoom In, Zoom Out, box)

    '' Input Parameters when user clicks and drag
    Private mbDragging As Boolean
    ''' <summary>
    ''' Shared by the rubber band and the final shape, and its width is reset to 1 before each use.
    ''' </summary>
    Private mPen As Pen = New Pen(System.Drawing.Color.Blue)
    ''' <summary>
    ''' The last map the server returned; mbmpMapCopy is a fresh copy per mouse move, so the rubber
    ''' band never lands on this image.
    ''' </summary>
    Private mbmpMap As Bitmap
    Private mbmpMapCopy As Bitmap
    Private mintDragStartX As Integer
    Private mintDragStartY As Integer
    ''' <summary>
    ''' On mouse up, 2 draws a rectangle and 3 an ellipse onto the map; any other value draws
    ''' nothing.
    ''' </summary>
    Private mintObjType As Short
    Private mintDragLastX As Integer
    Private mintDragLastY As Integer
    ''' <summary>
    ''' Box corners in picture box pixels, sent with a "box" zoom and set back to 0 after each
    ''' request.
    ''' </summary>
    Private mintx1 As Integer             ' output
    Private mintx2 As Integer             ' output
    Private minty1 As Integer             ' output
    Private minty2 As Integer             ' output
#End Region

#Region "Class Constructor"

    Public Sub New()
        Call MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Runs after InitializeComponent, so the designer's controls exist when the base form setup
    ''' runs.
    ''' </summary>
    Private Sub InitializeForm()
        Call TFInitializeForm()
    End Sub

#End Region

#Region "Methods"

    '//****************************************
    '// Name: SetMappingContext
    '// Type: Method
    '// Parameters: strPoints, strPointNames, intMapIcon
    '// Returns: Nothing
    '// Description: Set the points to show on the map
    '//****************************************
    Public Sub SetMappingContext(ByVal strPoints() As String, ByVal strPointNames() As String, ByVal intMapIcon As MapIcon)
        Try

            ' Null arrays fail here on Length. Matching lengths are checked only here; the arrays
            ' are then stored by reference.
            If strPoints.Length <> strPointNames.Length Then
                Throw New Exception("Number of points must match number of names.")
            End If

            mstrPoints = strPoints
            mstrPointNames = strPointNames
            mintMapIcon = intMapIcon

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub


    '//****************************************
    '// Name: DisplayMap
    '// Type: Method
    '// Parameters: None
    '// Returns: Nothing
    '// Description: Retrieve and display the map
    '//****************************************
    Public Sub DisplayMap()
        Dim strTruckIcon As String
        Dim objRemObject As BridaLin.ISystemUtilities
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Gets the remote ISystemUtilities object by its assembly-qualified type name for this
            ' call only; the reference is dropped in Finally.
            objRemObject = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)

            ' Any icon value equal to RedTruck sends "GreenTruck"; every other value sends
            ' "BigBlackTruck".
            Select Case mintMapIcon
                Case MapIcon.RedTruck
                    strTruckIcon = "GreenTruck"
                Case Else
                    strTruckIcon = "BigBlackTruck"
            End Select
            Dim udsResults As DataSet
            Dim arrImage As Byte()

            ' Height is passed before width. The stored centre, width and one-shot inputs go out
            ' together, so the server works from the current view.
            udsResults = objRemObject.GenerateMapWithPoints( _
                          basMain.pRequestSettings, _
                          basMain.pobjUser.CompanyID, _
                          basMain.pobjUser.SubscriberID, _
                          mstrPoints, _
                          mstrPointNames, _
                          strTruckIcon, _
                          picMap.Height, _
                          picMap.Width, _
                          mdecCenterLat, _
                          mdecCenterLon, _
                          mdecDistAcross, _
                          mstrPanDirection, _
                          mstrZoomOperation, _
                          mintx1, _
                          mintx2, _
                          minty1, _
                          minty2, _
                          basMain.pobjUser.UserName)
            arrImage = CType(udsResults.Tables("Map").Rows(0)("MapImage"), Byte())

            ' Kept for the next request, so the next pan or zoom starts from this view.
            mdecCenterLat = CDec(udsResults.Tables("Map").Rows(0)("CenterLat"))
            mdecCenterLon = CDec(udsResults.Tables("Map").Rows(0)("CenterLon"))
            mdecDistAcross = CDec(udsResults.Tables("Map").Rows(0)("DistAcross"))

            arrImage = CType(udsResults.Tables("Map").Rows(0)("MapImage"), Byte())
            Dim oMS As MemoryStream
            oMS = New MemoryStream(arrImage)
            ' The stream stays open because the image is read from it. mbmpMap refers to this same
            ' image, so shapes drawn on mbmpMap change what is shown.
            picMap.Image = Image.FromStream(oMS)
            mbmpMap = CType(picMap.Image, System.Drawing.Bitmap)

        Catch ex As System.Exception
            Throw ex
        Finally
            objRemObject = Nothing
            Cursor.Current = Cursors.Default
            ' Cleared even when the request fails, so a failed pan or zoom is not sent again on
            ' the next call.
            mstrPanDirection = ""
            mstrZoomOperation = ""
            mintx1 = 0
            mintx2 = 0
            minty1 = 0
            minty2 = 0
        End Try
    End Sub

    Private Sub lnkZoom_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkZoomIn.LinkClicked, lnkZoomOut.LinkClicked
        Try
            Select Case sender.name
                Case "lnkZoomIn"
                    ' Only these two names set a zoom; any other sender leaves the operation
                    ' unchanged before redrawing.
                    mstrZoomOperation = "clickzoomin"
                Case "lnkZoomOut"
                    mstrZoomOperation = "clickzoomout"
            End Select
            DisplayMap()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkPan_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPanNorth.LinkClicked, lnkPanSouth.LinkClicked, lnkPanEast.LinkClicked, lnkPanWest.LinkClicked, lnkPanNorthWest.LinkClicked, lnkPanNorthEast.LinkClicked, lnkPanSouthWest.LinkClicked, lnkPanSouthEast.LinkClicked
        Try
            ' Each pan link maps to one compass code; the map is fetched again at once with that
            ' direction.
            Select Case sender.name
                Case "lnkPanNorth"
                    mstrPanDirection = "N"
                Case "lnkPanSouth"
                    mstrPanDirection = "S"
                Case "lnkPanEast"
                    mstrPanDirection = "E"
                Case "lnkPanWest"
                    mstrPanDirection = "W"
                Case "lnkPanNorthWest"
                    mstrPanDirection = "NW"
                Case "lnkPanNorthEast"
                    mstrPanDirection = "NE"
                Case "lnkPanSouthWest"
                    mstrPanDirection = "SW"
                Case "lnkPanSouthEast"
                    mstrPanDirection = "SE"
            End Select
            DisplayMap()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub
    Private Sub picMap_MouseDown(ByVal sender As Object, _
ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMap.MouseDown
        ' Start and last positions both begin at the press point, so the rubber band starts with
        ' zero size.
        mbDragging = True
        mintDragStartX = e.X
        mintDragStartY = e.Y
        mintDragLastX = e.X
        mintDragLastY = e.Y
    End Sub

    Private Sub picMap_MouseUp(ByVal sender As Object, _
ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMap.MouseUp
        Dim objGraphics As Graphics
        Dim rect As Rectangle
        mbDragging = False
        mPen.Width = 1.0F
        ' The shape goes onto mbmpMap itself, so it stays visible until the new map replaces it.
        If mintObjType = 2 Then
            'rectangle was drawn. 
            objGraphics = Graphics.FromImage(mbmpMap)
            rect = New Rectangle(mintDragStartX, mintDragStartY, e.X - mintDragStartX, e.Y - mintDragStartY)
            objGraphics.DrawRectangle(mPen, rect)
            picMap.Image = mbmpMap
        ElseIf mintObjType = 3 Then
            'ellipse was drawn.
            objGraphics = Graphics.FromImage(mbmpMap)
            objGraphics.DrawEllipse(mPen, mintDragStartX, mintDragStartY, e.X - mintDragStartX, e.Y - mintDragStartY)
            picMap.Image = mbmpMap
        End If

        ' Every mouse up requests a box zoom with the raw corners in drag order; for example,
        ' dragging from (100, 50) to (40, 80) sends x1 = 100, y1 = 50, x2 = 40, y2 = 80.
        mstrZoomOperation = "box"
        mintx1 = mintDragStartX
        minty1 = mintDragStartY
        mintx2 = e.X
        minty2 = e.Y
        Try
            DisplayMap()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub picMap_MouseMove(ByVal sender As Object, _
ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMap.MouseMove
        Dim objGraphics As Graphics
        Dim rect As Rectangle
        If mbDragging Then
            ' With no map loaded yet there is nothing to copy, so no rubber band is drawn.
            If mbmpMap Is Nothing Then Exit Sub
            mPen.Width = 1.0F
            Dim bmpOld As Bitmap = mbmpMapCopy
            mbmpMapCopy = New Bitmap(mbmpMap)
            picMap.Image = mbmpMapCopy
            ' The old copy is disposed only after the picture box shows the new one, so the
            ' control never displays a disposed bitmap.
            If bmpOld IsNot Nothing Then bmpOld.Dispose()
            objGraphics = Graphics.FromImage(mbmpMapCopy)
            ' Dragging up or left starts the rectangle at the smaller corner, for example from
            ' (100, 50) to (40, 80) gives (40, 50) with 60 by 30.
            rect = New Rectangle(Math.Min(mintDragStartX, e.X), Math.Min(mintDragStartY, e.Y), Math.Abs(e.X - mintDragStartX), Math.Abs(e.Y - mintDragStartY))
            objGraphics.DrawRectangle(mPen, rect)
            objGraphics.Dispose()
            ' Records the latest pointer position during the drag.
            mintDragLastX = e.X
            mintDragLastY = e.Y
        End If
    End Sub

#End Region

    Private Sub frmLoadTrackingMap_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

    End Sub
End Class
