Imports System
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Ink
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Shapes
Imports System.Diagnostics
Imports System.Windows.Browser

Partial Public Class Page
    Inherits System.Windows.Controls.UserControl

    '' INITIAL COMPONENTS

#Region "Loader Icon"

#End Region

#Region "Buffer Progress Bar"

#End Region

#Region "Information Stack"

#End Region

#Region "Help Stack"

#End Region

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub InitializeComponent()
        If _contentLoaded Then
            Return
        End If
        _contentLoaded = True
        System.Windows.Application.LoadComponent(Me, New System.Uri("/SilverlightPlayerXS;component/Page.xaml", System.UriKind.Relative))
        Me.MUser = CType(Me.FindName("MUser"), System.Windows.Controls.UserControl)
        Me.LayoutRoot = CType(Me.FindName("LayoutRoot"), System.Windows.Controls.Grid)
        Me.mainScale = CType(Me.FindName("mainScale"), System.Windows.Media.ScaleTransform)
        Me.MCanvas = CType(Me.FindName("MCanvas"), System.Windows.Controls.Canvas)
        Me.CanvasBorder = CType(Me.FindName("CanvasBorder"), System.Windows.Shapes.Rectangle)
        Me.mplayer_border = CType(Me.FindName("mplayer_border"), System.Windows.Controls.Border)
        Me.mplayer_stack = CType(Me.FindName("mplayer_stack"), System.Windows.Controls.StackPanel)
        Me.mediaplayer = CType(Me.FindName("mediaplayer"), System.Windows.Controls.MediaElement)
        Me.videoloader = CType(Me.FindName("videoloader"), System.Windows.Controls.Image)
        Me.audioonly = CType(Me.FindName("audioonly"), System.Windows.Controls.Image)
        Me.Caption = CType(Me.FindName("Caption"), System.Windows.Controls.TextBlock)
        Me.SlidesStackPanel = CType(Me.FindName("SlidesStackPanel"), System.Windows.Controls.StackPanel)
        Me.mySlideFader = CType(Me.FindName("mySlideFader"), System.Windows.Media.Animation.Storyboard)
        Me.slideborder = CType(Me.FindName("slideborder"), System.Windows.Controls.Border)
        Me.slides = CType(Me.FindName("slides"), System.Windows.Controls.Image)
        Me.transportbox = CType(Me.FindName("transportbox"), System.Windows.Shapes.Rectangle)
        Me.volumebox = CType(Me.FindName("volumebox"), System.Windows.Shapes.Rectangle)
        Me.PosSliderBox = CType(Me.FindName("PosSliderBox"), System.Windows.Shapes.Rectangle)
        Me.CompleteTransportBackground = CType(Me.FindName("CompleteTransportBackground"), System.Windows.Shapes.Rectangle)
        Me.TransportStackPanel = CType(Me.FindName("TransportStackPanel"), System.Windows.Controls.StackPanel)
        Me.pause_btn = CType(Me.FindName("pause_btn"), System.Windows.Controls.Image)
        Me.play_btn = CType(Me.FindName("play_btn"), System.Windows.Controls.Image)
        Me.Posadjust = CType(Me.FindName("Posadjust"), System.Windows.Controls.Slider)
        Me.PositionIndicator = CType(Me.FindName("PositionIndicator"), System.Windows.Controls.TextBlock)
        Me.slideviewer_btn = CType(Me.FindName("slideviewer_btn"), System.Windows.Controls.Image)
        Me.chat_btn = CType(Me.FindName("chat_btn"), System.Windows.Controls.Image)
        Me.details_btn = CType(Me.FindName("details_btn"), System.Windows.Controls.Image)
        Me.help_btn = CType(Me.FindName("help_btn"), System.Windows.Controls.Image)
        Me.caption_btn = CType(Me.FindName("caption_btn"), System.Windows.Controls.Image)
        Me.mute_btn = CType(Me.FindName("mute_btn"), System.Windows.Controls.Image)
        Me.Voladjust = CType(Me.FindName("Voladjust"), System.Windows.Controls.Slider)
        Me.ViewsPanel = CType(Me.FindName("ViewsPanel"), System.Windows.Controls.StackPanel)
        Me.default_btn = CType(Me.FindName("default_btn"), System.Windows.Controls.Image)
        Me.split_btn = CType(Me.FindName("split_btn"), System.Windows.Controls.Image)
        Me.videonly_btn = CType(Me.FindName("videonly_btn"), System.Windows.Controls.Image)
        Me.slidesonly_btn = CType(Me.FindName("slidesonly_btn"), System.Windows.Controls.Image)
        Me.fullscreen_btn = CType(Me.FindName("fullscreen_btn"), System.Windows.Controls.Image)
        Me.CaptionsBackgroundPanel = CType(Me.FindName("CaptionsBackgroundPanel"), System.Windows.Shapes.Rectangle)
        Me.CaptionsStackPanel = CType(Me.FindName("CaptionsStackPanel"), System.Windows.Controls.StackPanel)
        Me.whitecaptions_btn = CType(Me.FindName("whitecaptions_btn"), System.Windows.Controls.Image)
        Me.blackcaptions_btn = CType(Me.FindName("blackcaptions_btn"), System.Windows.Controls.Image)
        Me.nocaptions_btn = CType(Me.FindName("nocaptions_btn"), System.Windows.Controls.Image)
        Me.ThumbnailBorder = CType(Me.FindName("ThumbnailBorder"), System.Windows.Controls.Border)
        Me.ThumbnailScrollBar = CType(Me.FindName("ThumbnailScrollBar"), System.Windows.Controls.Primitives.ScrollBar)
        Me.Thumbnailstackpanel = CType(Me.FindName("Thumbnailstackpanel"), System.Windows.Controls.StackPanel)
        Me.myThumnailsSlideFader = CType(Me.FindName("myThumnailsSlideFader"), System.Windows.Media.Animation.Storyboard)
        Me.thumb_left_btn = CType(Me.FindName("thumb_left_btn"), System.Windows.Controls.Image)
        Me.ThumbnailsViewer = CType(Me.FindName("ThumbnailsViewer"), System.Windows.Controls.ListBox)
        Me.thumb_right_btn = CType(Me.FindName("thumb_right_btn"), System.Windows.Controls.Image)
        Me.LoaderBorder = CType(Me.FindName("LoaderBorder"), System.Windows.Controls.Border)
        Me.Loader = CType(Me.FindName("Loader"), System.Windows.Controls.StackPanel)
        Me.LoadingText = CType(Me.FindName("LoadingText"), System.Windows.Controls.TextBlock)
        Me.BufferProgressBar = CType(Me.FindName("BufferProgressBar"), System.Windows.Controls.ProgressBar)
        Me.InfoBorder = CType(Me.FindName("InfoBorder"), System.Windows.Controls.Border)
        Me.InfoStack = CType(Me.FindName("InfoStack"), System.Windows.Controls.StackPanel)
        Me.InfoTextBox = CType(Me.FindName("InfoTextBox"), System.Windows.Controls.TextBlock)
        Me.HelpStack = CType(Me.FindName("HelpStack"), System.Windows.Controls.StackPanel)
    End Sub

End Class
