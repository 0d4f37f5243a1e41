' Stand-in for the mRibbon ribbon control library, which can't be had here. It holds only the
' members that the program's forms call, written from those calls.
Imports System.Collections
Imports System.Drawing.Drawing2D

Namespace mRibbon

    ''' <summary>
    ''' The looks that every ribbon shares.
    ''' </summary>
    Public Enum ColorScheme
        Blue
        Black
        OfficeSilver
    End Enum

    ''' <summary>
    ''' A tab control whose tab headers, pages and groups paint in the scheme shared by all ribbons.
    ''' </summary>
    Public Class RibbonControl
        Inherits TabControl

        ''' <summary>
        ''' The scheme of every ribbon; the Invalidate of a ribbon repaints it in this scheme.
        ''' </summary>
        Public Shared Property ColorScheme As ColorScheme = mRibbon.ColorScheme.OfficeSilver
        ''' <summary>
        ''' The base colour of the OfficeSilver scheme.
        ''' </summary>
        Public Shared Property Color As Color = SystemColors.Control

        ''' <summary>
        ''' 1 while ControlRemoved runs for a page that has already left the pages.
        ''' </summary>
        Private removing As Integer
        Private holdRemoved As Boolean

        Public Sub New()
            DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub

        ''' <summary>
        ''' The number of pages. As on Windows, a page being removed still counts while ControlRemoved runs.
        ''' </summary>
        Public Shadows ReadOnly Property TabCount As Integer
            Get
                Return MyBase.TabCount + removing
            End Get
        End Property

        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New PageCollection(Me)
        End Function

        Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
            If Not holdRemoved Then MyBase.OnControlRemoved(e)
        End Sub

        ''' <summary>
        ''' The pages. It raises ControlRemoved once the tab control has settled its selection, so
        ''' that the handlers can select another page, as they can on Windows.
        ''' </summary>
        Private Class PageCollection
            Inherits TabControl.ControlCollection

            Private ReadOnly ribbon As RibbonControl

            Public Sub New(ByVal owner As RibbonControl)
                MyBase.New(owner)
                ribbon = owner
            End Sub

            ''' <summary>
            ''' Enumerates a copy, as TabPages does on Windows, so pages can close during a For Each.
            ''' </summary>
            Public Overrides Function GetEnumerator() As IEnumerator
                Dim pages(Count - 1) As Control
                CopyTo(pages, 0)
                Return pages.GetEnumerator()
            End Function

            Public Overrides Sub Remove(ByVal value As Control)
                If Not Contains(value) Then Return
                ribbon.holdRemoved = True
                Try
                    MyBase.Remove(value)
                Finally
                    ribbon.holdRemoved = False
                End Try
                ribbon.removing = 1
                Try
                    ribbon.OnControlRemoved(New ControlEventArgs(value))
                Finally
                    ribbon.removing = 0
                End Try
            End Sub
        End Class

        ''' <summary>
        ''' The page colour, the group colour and the text and border colour of the current scheme.
        ''' </summary>
        Friend Shared Function Palette() As Color()
            Select Case ColorScheme
                Case mRibbon.ColorScheme.Blue
                    Return {Drawing.Color.FromArgb(191, 219, 255), Drawing.Color.FromArgb(223, 236, 252), Drawing.Color.FromArgb(21, 66, 139)}
                Case mRibbon.ColorScheme.Black
                    Return {Drawing.Color.FromArgb(83, 83, 83), Drawing.Color.FromArgb(205, 205, 205), Drawing.Color.FromArgb(20, 20, 20)}
                Case Else
                    Return {Color, ControlPaint.LightLight(Color), ControlPaint.DarkDark(Color)}
            End Select
        End Function

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            Dim colors As Color() = Palette()
            Using back As New SolidBrush(If(e.Index = SelectedIndex, colors(1), colors(0)))
                e.Graphics.FillRectangle(back, e.Bounds)
            End Using
            Dim textColor As Color = If(e.Index = SelectedIndex OrElse ColorScheme <> mRibbon.ColorScheme.Black, colors(2), colors(1))
            TextRenderer.DrawText(e.Graphics, TabPages(e.Index).Text, Font, e.Bounds, textColor)
            MyBase.OnDrawItem(e)
        End Sub

        ''' <summary>
        ''' Repaints the shown page and its groups with the ribbon, so a new scheme shows at once.
        ''' </summary>
        Protected Overrides Sub OnInvalidated(ByVal e As InvalidateEventArgs)
            MyBase.OnInvalidated(e)
            If SelectedTab IsNot Nothing Then SelectedTab.Invalidate(True)
        End Sub
    End Class

    ''' <summary>
    ''' A ribbon page, filled in the scheme's colours.
    ''' </summary>
    Public Class RibbonTab
        Inherits TabPage

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If ClientRectangle.Width = 0 OrElse ClientRectangle.Height = 0 Then Return
            Dim colors As Color() = RibbonControl.Palette()
            Using back As New LinearGradientBrush(ClientRectangle, colors(1), colors(0), LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(back, ClientRectangle)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' A captioned group of ribbon controls. Where a handler listens to OnPopup, a launcher button
    ''' in the caption's corner raises it.
    ''' </summary>
    Public Class RibbonGroup
        Inherits Panel

        Public Delegate Sub PopupHandler(ByVal sender As Object)
        Public Event OnPopup As PopupHandler

        Private Const CaptionHeight As Integer = 16
        Private WithEvents Launcher As New Button

        Public Sub New()
            With Launcher
                .Name = "Launcher"
                .FlatStyle = FlatStyle.Flat
                .FlatAppearance.BorderSize = 0
                .Size = New Size(CaptionHeight - 2, CaptionHeight - 2)
                .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
                .Visible = False
                .TabStop = False
            End With
            Controls.Add(Launcher)
        End Sub

        Protected Overrides Sub OnCreateControl()
            Launcher.Location = New Point(Width - CaptionHeight, Height - CaptionHeight + 1)
            Launcher.Visible = OnPopupEvent IsNot Nothing
            MyBase.OnCreateControl()
        End Sub

        Private Sub Launcher_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Launcher.Click
            RaiseEvent OnPopup(Me)
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            Dim colors As Color() = RibbonControl.Palette()
            Dim frame As New Rectangle(1, 1, Width - 3, Height - 3)
            Dim caption As New Rectangle(1, Height - CaptionHeight - 1, Width - 3, CaptionHeight)
            e.Graphics.Clear(colors(0))
            Using back As New SolidBrush(colors(1)), captionBack As New SolidBrush(Drawing.Color.FromArgb(60, colors(2))), border As New Pen(colors(2))
                e.Graphics.FillRectangle(back, frame)
                e.Graphics.FillRectangle(captionBack, caption)
                e.Graphics.DrawRectangle(border, frame)
            End Using
            TextRenderer.DrawText(e.Graphics, Text, Font, caption, colors(2), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Launcher.BackColor = colors(1)
        End Sub
    End Class

    ''' <summary>
    ''' A ribbon button with its picture above its text, drawn sunken while IsPressed.
    ''' </summary>
    Public Class RibbonButton
        Inherits Button

        Private _isFlat As Boolean
        Private _isPressed As Boolean

        Public Sub New()
            TextImageRelation = TextImageRelation.ImageAboveText
        End Sub

        Public Property IsFlat As Boolean
            Get
                Return _isFlat
            End Get
            Set(ByVal value As Boolean)
                _isFlat = value
                FlatStyle = If(value, FlatStyle.Flat, FlatStyle.Standard)
                FlatAppearance.BorderSize = If(value, 0, 1)
            End Set
        End Property

        Public Property IsPressed As Boolean
            Get
                Return _isPressed
            End Get
            Set(ByVal value As Boolean)
                _isPressed = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _isPressed Then RibbonItem.PaintPressed(e.Graphics, ClientRectangle)
        End Sub
    End Class

    ''' <summary>
    ''' A small picture button. A click leaves IsPressed alone; the program sets it.
    ''' </summary>
    Public Class RibbonItem
        Inherits PictureBox

        Private _isPressed As Boolean

        Public Sub New()
            SizeMode = PictureBoxSizeMode.CenterImage
        End Sub

        Public Property IsPressed As Boolean
            Get
                Return _isPressed
            End Get
            Set(ByVal value As Boolean)
                _isPressed = value
                Invalidate()
            End Set
        End Property

        Friend Shared Sub PaintPressed(ByVal g As Graphics, ByVal bounds As Rectangle)
            Using shade As New SolidBrush(Drawing.Color.FromArgb(70, RibbonControl.Palette()(2)))
                g.FillRectangle(shade, bounds)
            End Using
            ControlPaint.DrawBorder3D(g, bounds, Border3DStyle.SunkenOuter)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _isPressed Then
                PaintPressed(e.Graphics, ClientRectangle)
            Else
                ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.RaisedInner)
            End If
        End Sub
    End Class

End Namespace
