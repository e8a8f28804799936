' Stand-in for the outside OutlookBar control library (the main window's side bar). A small owner-drawn
' control written from the client's calls: it shows its categories as headers, the selected category's
' buttons (image from the bar's ImageList, text below), raises ButtonClick and SelectedCategoryChanged.
Imports System.Collections.ObjectModel

Namespace Global.OutlookBar

    ''' <summary>What categories and buttons share: text, tag, and the owner to repaint on a change.</summary>
    Public Class OutlookBarItem
        Private mstrText As String = ""
        Friend Owner As Object

        Public Property Tag As Object

        Public Property Text As String
            Get
                Return mstrText
            End Get
            Set(value As String)
                mstrText = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            If TypeOf Owner Is OutlookBarItem Then
                DirectCast(Owner, OutlookBarItem).Changed()
            ElseIf TypeOf Owner Is OutlookBar Then
                DirectCast(Owner, OutlookBar).ItemsChanged()
            End If
        End Sub
    End Class

    ''' <summary>Categories of a bar or buttons of a category; each change repaints the bar.</summary>
    Public Class OutlookBarCollection(Of T As OutlookBarItem)
        Inherits Collection(Of T)
        Private ReadOnly mobjOwner As Object

        Friend Sub New(objOwner As Object)
            mobjOwner = objOwner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Owner = mobjOwner
            MyBase.InsertItem(index, item)
            Changed()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            item.Owner = mobjOwner
            MyBase.SetItem(index, item)
            Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed()
        End Sub

        Private Sub Changed()
            If TypeOf mobjOwner Is OutlookBarItem Then
                DirectCast(mobjOwner, OutlookBarItem).Changed()
            Else
                DirectCast(mobjOwner, OutlookBar).ItemsChanged()
            End If
        End Sub
    End Class

    Public Class OutlookBarCategory
        Inherits OutlookBarItem

        Public ReadOnly Property Buttons As OutlookBarCollection(Of OutlookBarButton)

        Public Sub New()
            Buttons = New OutlookBarCollection(Of OutlookBarButton)(Me)
        End Sub
    End Class

    Public Class OutlookBarButton
        Inherits OutlookBarItem
        Private mintImageIndex As Integer = -1
        Private mbEnabled As Boolean = True

        Public Property ImageIndex As Integer
            Get
                Return mintImageIndex
            End Get
            Set(value As Integer)
                mintImageIndex = value
                Changed()
            End Set
        End Property

        ''' <summary>A disabled button is drawn grey and raises no ButtonClick.</summary>
        Public Property Enabled As Boolean
            Get
                Return mbEnabled
            End Get
            Set(value As Boolean)
                mbEnabled = value
                Changed()
            End Set
        End Property
    End Class

    Public Class OutlookBarButtonClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Button As OutlookBarButton

        Public Sub New(objButton As OutlookBarButton)
            Button = objButton
        End Sub
    End Class

    Public Class OutlookBar
        Inherits Control

        Public Event ButtonClick(sender As Object, e As OutlookBarButtonClickEventArgs)
        Public Event SelectedCategoryChanged(sender As Object, e As EventArgs)

        Private mobjSelected As OutlookBarCategory
        Private mobjImageList As ImageList
        ' Index of the first button shown when the selected category's buttons do not all fit.
        Private mintFirstButton As Integer

        Public ReadOnly Property Categories As OutlookBarCollection(Of OutlookBarCategory)

        Public Sub New()
            Categories = New OutlookBarCollection(Of OutlookBarCategory)(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Property ImageList As ImageList
            Get
                Return mobjImageList
            End Get
            Set(value As ImageList)
                mobjImageList = value
                Invalidate()
            End Set
        End Property

        Public Property SelectedCategory As OutlookBarCategory
            Get
                Return mobjSelected
            End Get
            Set(value As OutlookBarCategory)
                If value Is mobjSelected Then Return
                mobjSelected = value
                mintFirstButton = 0
                Invalidate()
                RaiseEvent SelectedCategoryChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>A removed selection falls back to the first category, so one is always shown.</summary>
        Friend Sub ItemsChanged()
            If mobjSelected IsNot Nothing AndAlso Not Categories.Contains(mobjSelected) Then mobjSelected = Nothing
            If mobjSelected Is Nothing AndAlso Categories.Count > 0 Then
                SelectedCategory = Categories(0)
            Else
                Invalidate()
            End If
        End Sub

        Private ReadOnly Property HeaderHeight As Integer
            Get
                Return Font.Height + 8
            End Get
        End Property

        Private ReadOnly Property ImageSize As Size
            Get
                If mobjImageList Is Nothing Then Return Size.Empty
                Return mobjImageList.ImageSize
            End Get
        End Property

        ''' <summary>
        ''' Where each visible part lies: headers of the categories up to the selected one at the top,
        ''' the rest at the bottom, the selected category's buttons between them, and scroll arrows
        ''' ("Up"/"Down") when its buttons do not all fit.
        ''' </summary>
        Private Function Parts() As List(Of KeyValuePair(Of Rectangle, Object))
            Dim colParts As New List(Of KeyValuePair(Of Rectangle, Object))
            Dim intSelected As Integer = Categories.IndexOf(mobjSelected)
            Dim intHeader As Integer = HeaderHeight
            Dim intAreaTop As Integer = (intSelected + 1) * intHeader
            Dim intAreaBottom As Integer = Height - (Categories.Count - intSelected - 1) * intHeader
            For i As Integer = 0 To Categories.Count - 1
                Dim intTop As Integer = If(i <= intSelected, i * intHeader, intAreaBottom + (i - intSelected - 1) * intHeader)
                colParts.Add(New KeyValuePair(Of Rectangle, Object)(New Rectangle(0, intTop, Width, intHeader), Categories(i)))
            Next
            If mobjSelected Is Nothing Then Return colParts

            Dim intButtonHeight As Integer = ImageSize.Height + Font.Height + 14
            Dim intTop2 As Integer = intAreaTop + 4
            Dim intIndex As Integer = mintFirstButton
            Do While intIndex < mobjSelected.Buttons.Count AndAlso intTop2 + intButtonHeight <= intAreaBottom
                colParts.Add(New KeyValuePair(Of Rectangle, Object)(New Rectangle(0, intTop2, Width, intButtonHeight), mobjSelected.Buttons(intIndex)))
                intTop2 += intButtonHeight
                intIndex += 1
            Loop
            If mintFirstButton > 0 Then
                colParts.Add(New KeyValuePair(Of Rectangle, Object)(New Rectangle(Width - 18, intAreaTop + 2, 16, 16), ScrollButton.Up))
            End If
            If intIndex < mobjSelected.Buttons.Count Then
                colParts.Add(New KeyValuePair(Of Rectangle, Object)(New Rectangle(Width - 18, intAreaBottom - 18, 16, 16), ScrollButton.Down))
            End If
            Return colParts
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Using objCenter As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}
                For Each objPart In Parts()
                    Dim r As Rectangle = objPart.Key
                    If TypeOf objPart.Value Is OutlookBarCategory Then
                        g.FillRectangle(SystemBrushes.Control, r)
                        ControlPaint.DrawBorder3D(g, r, Border3DStyle.Raised)
                        g.DrawString(DirectCast(objPart.Value, OutlookBarCategory).Text, Font, SystemBrushes.ControlText, r, objCenter)
                    ElseIf TypeOf objPart.Value Is OutlookBarButton Then
                        Dim objButton = DirectCast(objPart.Value, OutlookBarButton)
                        Dim objImageSize As Size = ImageSize
                        If objButton.ImageIndex >= 0 AndAlso mobjImageList IsNot Nothing AndAlso objButton.ImageIndex < mobjImageList.Images.Count Then
                            Dim objImage As Image = mobjImageList.Images(objButton.ImageIndex)
                            Dim x As Integer = (Width - objImageSize.Width) \ 2
                            g.DrawImage(objImage, x, r.Top + 4, objImageSize.Width, objImageSize.Height)
                            If Not objButton.Enabled Then
                                ' A disabled button's image is faded into the background.
                                Using objFade As New SolidBrush(Color.FromArgb(160, BackColor))
                                    g.FillRectangle(objFade, x, r.Top + 4, objImageSize.Width, objImageSize.Height)
                                End Using
                            End If
                        End If
                        Dim rText As New Rectangle(0, r.Top + objImageSize.Height + 6, Width, Font.Height + 4)
                        Using objBrush As New SolidBrush(If(objButton.Enabled, ForeColor, SystemColors.GrayText))
                            g.DrawString(objButton.Text, Font, objBrush, rText, objCenter)
                        End Using
                    Else
                        ControlPaint.DrawScrollButton(g, r, DirectCast(objPart.Value, ScrollButton), ButtonState.Normal)
                    End If
                Next
            End Using
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            ' Arrows lie on top of buttons, so the last part hit wins.
            Dim objHit As Object = Nothing
            For Each objPart In Parts()
                If objPart.Key.Contains(e.Location) Then objHit = objPart.Value
            Next
            If TypeOf objHit Is OutlookBarCategory Then
                SelectedCategory = DirectCast(objHit, OutlookBarCategory)
            ElseIf TypeOf objHit Is OutlookBarButton Then
                If DirectCast(objHit, OutlookBarButton).Enabled Then RaiseEvent ButtonClick(Me, New OutlookBarButtonClickEventArgs(DirectCast(objHit, OutlookBarButton)))
            ElseIf TypeOf objHit Is ScrollButton Then
                Scroll(If(DirectCast(objHit, ScrollButton) = ScrollButton.Up, -1, 1))
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Scroll(If(e.Delta > 0, -1, 1))
        End Sub

        Private Sub Scroll(intBy As Integer)
            Dim bCanDown As Boolean = Parts().Exists(Function(p) TypeOf p.Value Is ScrollButton AndAlso DirectCast(p.Value, ScrollButton) = ScrollButton.Down)
            If intBy > 0 AndAlso Not bCanDown Then Return
            mintFirstButton = Math.Max(0, mintFirstButton + intBy)
            Invalidate()
        End Sub
    End Class

End Namespace
