' Stand-in for the NETXP control library, which no package registry serves. It holds only the
' members that AutoExtract's forms use, each built on the Windows Forms controls that Mono has.
Imports System.ComponentModel

Namespace Global.NETXP.Library.Com
End Namespace

Namespace Global.NETXP.Components

    Public Enum NotifyInfoFlags
        NIIF_INFO = 1
        NIIF_ERROR = 3
    End Enum

    ''' <summary>
    ''' A tray icon with its menu, raising DoubleClick and showing balloons.
    ''' </summary>
    Public Class NotifyIconEx
        Inherits Component

        Private WithEvents trayIcon As New NotifyIcon
        Public Event DoubleClick As EventHandler

        Public Sub New()
            ' Under Mono, an icon left to its finalizer at End waits there for X events that never come: take it away on End's thread.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Remove()
        End Sub

        Public Property Icon() As Icon
            Get
                Return trayIcon.Icon
            End Get
            Set(ByVal value As Icon)
                trayIcon.Icon = value
            End Set
        End Property

        Public Property Text() As String
            Get
                Return trayIcon.Text
            End Get
            Set(ByVal value As String)
                trayIcon.Text = value
            End Set
        End Property

        Public Property ContextMenu() As ContextMenu
            Get
                Return trayIcon.ContextMenu
            End Get
            Set(ByVal value As ContextMenu)
                trayIcon.ContextMenu = value
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return trayIcon.Visible
            End Get
            Set(ByVal value As Boolean)
                trayIcon.Visible = value
            End Set
        End Property

        Public Sub ShowBalloon(ByVal title As String, ByVal text As String, ByVal type As NotifyInfoFlags, ByVal timeout As Integer)
            trayIcon.ShowBalloonTip(timeout, title, text, IIf(type = NotifyInfoFlags.NIIF_ERROR, ToolTipIcon.Error, ToolTipIcon.Info))
        End Sub

        Public Sub Remove()
            trayIcon.Visible = False
            trayIcon.Dispose()
        End Sub

        Private Sub trayIcon_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles trayIcon.DoubleClick
            RaiseEvent DoubleClick(Me, e)
        End Sub
    End Class

    Public Class ImageStore
        Inherits Component

        Public Image As Image

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ''' <summary>
    ''' A small pop-up in the corner of the screen: it appears over timeToShow, stays for
    ''' timeToStay and goes over timeToHide (milliseconds), then closes itself. A click on the close
    ''' image closes it at once.
    ''' </summary>
    Public Class TaskbarNotifier
        Inherits Form

        Public NormalTitleColor As Color = SystemColors.ControlText
        Public HoverTitleColor As Color = SystemColors.ControlText
        Public NormalContentColor As Color = SystemColors.ControlText
        Public HoverContentColor As Color = SystemColors.ControlText
        Public NormalTitleFont As Font = SystemFonts.DefaultFont
        Public HoverTitleFont As Font = SystemFonts.DefaultFont
        Public TitleRectangle As Rectangle
        Public ContentRectangle As Rectangle

        Private title, content As String
        Private background, closeImage As Bitmap
        Private closePoint As Point
        Private hover As Boolean
        Private WithEvents clock As New Timer
        Private shownAt As Date
        Private timeToShow, timeToStay, timeToHide As Integer

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            TopMost = True
            StartPosition = FormStartPosition.Manual
        End Sub

        ''' <summary>
        ''' The pop-up takes the size of the image; its pixels of the transparent colour are left
        ''' out of the window's region.
        ''' </summary>
        Public Sub SetBackgroundBitmap(ByVal image As Image, ByVal transparencyColor As Color)
            background = New Bitmap(image)
            ClientSize = background.Size
            Dim shape As New Region(Rectangle.Empty)
            For y As Integer = 0 To background.Height - 1
                For x As Integer = 0 To background.Width - 1
                    If background.GetPixel(x, y).ToArgb() <> transparencyColor.ToArgb() Then
                        shape.Union(New Rectangle(x, y, 1, 1))
                    End If
                Next
            Next
            Region = shape
        End Sub

        Public Sub SetCloseBitmap(ByVal image As Image, ByVal transparencyColor As Color, ByVal position As Point)
            closeImage = New Bitmap(image)
            closeImage.MakeTransparent(transparencyColor)
            closePoint = position
        End Sub

        Public Overloads Sub Show(ByVal title As String, ByVal content As String, ByVal timeToShow As Integer, ByVal timeToStay As Integer, ByVal timeToHide As Integer)
            Me.title = title
            Me.content = content
            Me.timeToShow = timeToShow
            Me.timeToStay = timeToStay
            Me.timeToHide = timeToHide
            Dim wa As Rectangle = Screen.PrimaryScreen.WorkingArea
            Location = New Point(wa.Right - Width, wa.Bottom - Height)
            Opacity = 0
            shownAt = Now
            clock.Interval = 25
            clock.Start()
            MyBase.Show()
        End Sub

        Private Sub clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles clock.Tick
            Dim elapsed As Double = (Now - shownAt).TotalMilliseconds
            If elapsed < timeToShow Then
                Opacity = elapsed / timeToShow
            ElseIf elapsed < timeToShow + timeToStay Then
                Opacity = 1
            ElseIf elapsed < timeToShow + timeToStay + timeToHide Then
                Opacity = 1 - (elapsed - timeToShow - timeToStay) / timeToHide
            Else
                Close()
            End If
        End Sub

        Private Function closeBounds() As Rectangle
            If closeImage Is Nothing Then Return Rectangle.Empty
            Return New Rectangle(closePoint, closeImage.Size)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If Not background Is Nothing Then e.Graphics.DrawImage(background, 0, 0, background.Width, background.Height)
            If Not closeImage Is Nothing Then e.Graphics.DrawImage(closeImage, closeBounds())
            TextRenderer.DrawText(e.Graphics, title, IIf(hover, HoverTitleFont, NormalTitleFont), TitleRectangle, IIf(hover, HoverTitleColor, NormalTitleColor), TextFormatFlags.WordBreak)
            TextRenderer.DrawText(e.Graphics, content, Font, ContentRectangle, IIf(hover, HoverContentColor, NormalContentColor), TextFormatFlags.WordBreak)
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            hover = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            hover = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If closeBounds().Contains(e.Location) Then Close()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            clock.Stop()
            MyBase.OnFormClosed(e)
        End Sub
    End Class

End Namespace

Namespace Global.NETXP.Controls

    Public Class XPCheckBox
        Inherits CheckBox
    End Class

End Namespace

Namespace Global.NETXP.Controls.Docking

    ''' <summary>
    ''' Shows its TabPages as tabs named by their Title. The look-only properties are kept and do
    ''' nothing more.
    ''' </summary>
    Public Class TabControl
        Inherits System.Windows.Forms.TabControl
        Implements ISupportInitialize

        Public BoldSelectedPage, PixelArea, PixelBorder, PositionTop, ShowArrows, ShowClose, ShrinkPagesToFit As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TabPage
        Inherits System.Windows.Forms.TabPage

        Public Property Title() As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property
    End Class

End Namespace
