Partial Public Class CustomStartMenu
    Inherits System.Windows.Forms.UserControl


#Region "Farbverlauf Enumeraton"
    ''' <summary>
    ''' Members are mapped one by one onto LinearGradientMode by the Select Case blocks in the draw
    ''' functions, not by casting. A new member needs a Case in each of them. Without one the brush
    ''' stays Nothing, FillRectangle throws, and the surrounding Catch skips the rest of that
    ''' drawing step.
    ''' </summary>
    Public Enum eGradientOrientation
        Horizontal = 0
        Vertical = 1
        ForwardDiagonal = 2
        BackwardDiagonal = 3
    End Enum

#End Region

#Region "Border3DStyle Enumeration"

    ''' <summary>
    ''' Gibt ein drei dimensionales Aussehen an, das für die Umrandung von Steuerelementen verwendet wird.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum e3DBorderStyle
        ''' <summary>
        ''' Gibt an, dass die Größe des Rahmens angepasst wird, sodass das Benutzersteuerelement exakt in den angegebenen Client-Bereich passt.
        ''' </summary>
        ''' <remarks></remarks>
        Adjust = &H2000
        ''' <summary>
        ''' Kombination aus RaisedOuter und SunkenInner (dient zur Erstellung eines erhaben erscheinenden Bereichs).
        ''' </summary>
        ''' <remarks></remarks>
        Bump = RaisedOuter Or SunkenInner
        ''' <summary>
        ''' Kombination aus SunkenOuter und RaisedInner (dient für Bereiche, die als vertieft erscheinen).
        ''' </summary>
        ''' <remarks></remarks>
        Etched = SunkenOuter Or RaisedInner
        ''' <summary>
        ''' Rechteckiger Rahmen, der die Steuerelementfarbe zum Zeichnen des Rahmens als flach erscheinen lässt.
        ''' </summary>
        ''' <remarks></remarks>
        Flat = &H4000 Or SunkenOuter Or SunkenInner
        ''' <summary>
        ''' Kombination aus RaisedOuter und RaisedInner (dient zur Erstellung eines über der Fläche erhaben erscheinenden Steuerelements).
        ''' </summary>
        ''' <remarks></remarks>
        Raised = RaisedOuter Or RaisedInner
        ''' <summary>
        ''' Gibt pro Seite eine erhabene Innenkante am Rahmen an.
        ''' </summary>
        ''' <remarks></remarks>
        RaisedInner = 4
        ''' <summary>
        ''' Gibt pro Seite eine erhabene Außenkante am Rahmen an.
        ''' </summary>
        ''' <remarks></remarks>
        RaisedOuter = 1
        ''' <summary>
        ''' Kombination aus SunkenOuter und SunkenInner, die zur Erstellung eines vertieft erscheinenden Steuerelements verwendet wird.
        ''' </summary>
        ''' <remarks></remarks>
        Sunken = SunkenOuter Or SunkenInner
        ''' <summary>
        ''' Gibt pro Seite eine versenkte Innenkante am Rahmen an.
        ''' </summary>
        ''' <remarks></remarks>
        SunkenInner = 8
        ''' <summary>
        ''' Gibt pro Seite eine versenkte Außenkante am Rahmen an.
        ''' </summary>
        ''' <remarks></remarks>
        SunkenOuter = 2
    End Enum

#End Region

#Region "Properties"

    ''' <summary>
    ''' legt die Art des 3D Rahmen fest oder zeigt ihn an
    ''' </summary>
    ''' <value>
    ''' Wert aus der Enumeration e3DBorderStyle
    ''' </value>
    ''' <returns>
    ''' Wert aus der Enumeration e3DBorderStyle
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Rahmen"), System.ComponentModel.Description("legt die Art des 3D Rahmen fest oder zeigt ihn an")> Private m_BorderStyle3D As e3DBorderStyle = e3DBorderStyle.Adjust
    Public Property BorderStyle3D() As e3DBorderStyle
        Get
            If IsNothing(m_BorderStyle3D) Then
                m_BorderStyle3D = e3DBorderStyle.Adjust
            End If
            Return m_BorderStyle3D
        End Get
        Set(ByVal value As e3DBorderStyle)
            m_BorderStyle3D = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die ImageList für die Grafiken der Menüs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' ImageList
    ''' </value>
    ''' <returns>
    ''' ImageList
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt die ImageList für die Grafiken der Menüs fest oder zeigt sie an")> Private mImageList As System.Windows.Forms.ImageList = Nothing
    Public Property ImageList() As System.Windows.Forms.ImageList
        Get
            Return mImageList
        End Get
        Set(ByVal value As System.Windows.Forms.ImageList)
            mImageList = value
        End Set
    End Property

    ''' <summary>
    ''' legt den Text im oberen Bereich fest oder zeigt ihn an
    ''' </summary>
    ''' <value>
    ''' String
    ''' </value>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("TopArea"), System.ComponentModel.Description("legt den Text im oberen Bereich fest oder zeigt ihn an")> Private mTopAreaText As String = String.Empty
    Public Property TopAreaText() As String
        Get
            Return mTopAreaText
        End Get
        Set(ByVal value As String)
            mTopAreaText = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Art des Rahmens für den oberen Bereich fest oder zeigt ihn an
    ''' </summary>
    ''' <value>
    ''' Wert aus der Enumeration e3DBorderStyle
    ''' </value>
    ''' <returns>
    ''' Wert aus der Enumeration e3DBorderStyle
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("TopArea"), System.ComponentModel.Description("legt die Art des Rahmens für den oberen Bereich fest oder zeigt ihn an")> Private m_TopAreaBorderStyle3D As e3DBorderStyle = e3DBorderStyle.Adjust
    Public Property TopAreaBorderStyle3D() As e3DBorderStyle
        Get
            If IsNothing(m_TopAreaBorderStyle3D) Then
                m_TopAreaBorderStyle3D = e3DBorderStyle.Adjust
            End If
            Return m_TopAreaBorderStyle3D
        End Get
        Set(ByVal value As e3DBorderStyle)
            m_TopAreaBorderStyle3D = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Schriftart des oberen Bereichs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Font
    ''' </value>
    ''' <returns>
    ''' Font
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("TopArea"), System.ComponentModel.Description("legt die Schriftart des oberen Bereichs fest oder zeigt sie an")> Private mTopAreaFont As Font = New Font("Arial", 10, FontStyle.Regular)
    Public Property TopAreaFont() As Font
        Get
            Return mTopAreaFont
        End Get
        Set(ByVal value As Font)
            mTopAreaFont = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Schriftfarbe des oberen Bereichs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("TopArea"), System.ComponentModel.Description("legt die Schriftfarbe des oberen Bereichs fest oder zeigt sie an")> Private mTopAreaForeColor As Color = Color.Black
    Public Property TopAreaForeColor() As System.Drawing.Color
        Get
            Return mTopAreaForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mTopAreaForeColor = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Grafik für den oberen Bereich fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Image
    ''' </value>
    ''' <returns>
    ''' Image
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("TopArea"), System.ComponentModel.Description("legt die Grafik für den oberen Bereich fest oder zeigt sie an")> Private mTopAreaImage As Image = Nothing
    Public Property TopAreaImage() As System.Drawing.Image
        Get
            Return mTopAreaImage
        End Get
        Set(ByVal value As System.Drawing.Image)
            mTopAreaImage = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Abmessungen der Grafik des oberen Bereichs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Rectangle
    ''' </value>
    ''' <returns>
    ''' Rectangle
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("TopArea"), System.ComponentModel.Description("legt die Abmessungen der Grafik des oberen Bereichs fest oder zeigt sie an")> Private mTopAreaImageRect As Rectangle
    ''' <summary>
    ''' Used only for hit testing in the mouse handlers, in client coordinates. An empty rectangle
    ''' contains no point, so with the default no top-image click and no hand cursor occur.
    ''' </summary>
    Public Property TopAreaImageRect() As System.Drawing.Rectangle
        Get
            Return mTopAreaImageRect
        End Get
        Set(ByVal value As System.Drawing.Rectangle)
            mTopAreaImageRect = value
        End Set
    End Property

    ''' <summary>
    ''' legt die Abmessungen des oberen Bereichs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Rectangle
    ''' </value>
    ''' <returns>
    ''' Rectangle
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("TopArea"), System.ComponentModel.Description("legt die Abmessungen des oberen Bereichs fest oder zeigt sie an")> Private mTopAreaRect As Rectangle
    ''' <summary>
    ''' DrawSideBar places the sidebar one pixel below this rectangle's bottom edge.
    ''' </summary>
    Public Property TopAreaRect() As System.Drawing.Rectangle
        Get
            Return mTopAreaRect
        End Get
        Set(ByVal value As System.Drawing.Rectangle)
            mTopAreaRect = value
        End Set
    End Property

    ''' <summary>
    ''' legt die 1. Farbe des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 1. Farbe des Farbverlaufs fest oder zeigt sie an")> Private mTopAreaGradientColor1 As Color = Color.Gold
    Public Property TopAreaGradientColor1() As Color
        Get
            Return mTopAreaGradientColor1
        End Get
        Set(ByVal value As Color)
            mTopAreaGradientColor1 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die 2. Farbe des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 2. Farbe des Farbverlaufs fest oder zeigt sie an")> Private mTopAreaGradientColor2 As Color = Color.DarkGoldenrod
    Public Property TopAreaGradientColor2() As System.Drawing.Color
        Get
            Return mTopAreaGradientColor2
        End Get
        Set(ByVal value As System.Drawing.Color)
            mTopAreaGradientColor2 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Ausrichtung des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Wert aus der Enumeration eGradientOrientation
    ''' </value>
    ''' <returns>
    ''' Wert aus der Enumeration eGradientOrientation
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die Ausrichtung des Farbverlaufs fest oder zeigt sie an")> Private mTopAreaGradientOrientation As eGradientOrientation = eGradientOrientation.Vertical
    Public Property TopAreaGradientOrientation() As eGradientOrientation
        Get
            Return mTopAreaGradientOrientation
        End Get
        Set(ByVal value As eGradientOrientation)
            mTopAreaGradientOrientation = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt fest ob beim Click auf die Grafik des oberen Bereichs das Click-Event ausgeführt wird
    ''' </summary>
    ''' <value>
    ''' True oder False
    ''' </value>
    ''' <returns>
    ''' True oder False
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("TopArea"), System.ComponentModel.Description("legt fest ob beim Click auf die Grafik des oberen Bereichs das Click-Event ausgeführt wird")> Private mUseTopAreaImageClickEvent As Boolean = True
    ''' <summary>
    ''' Controls both the hand cursor over TopAreaImageRect and whether TopAreaImageClick is raised
    ''' on release.
    ''' </summary>
    Public Property UseTopAreaImageClickEvent() As Boolean
        Get
            Return mUseTopAreaImageClickEvent
        End Get
        Set(ByVal value As Boolean)
            mUseTopAreaImageClickEvent = value
        End Set
    End Property

    ''' <summary>
    ''' legt des Text des unteren Bereichs fest oder zeigt ihn an
    ''' </summary>
    ''' <value>
    ''' String
    ''' </value>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("BottomArea"), System.ComponentModel.Description("legt des Text des unteren Bereichs fest oder zeigt ihn an")> Private mBottomAreaText As String = String.Empty
    Public Property BottomAreaText() As String
        Get
            Return mBottomAreaText
        End Get
        Set(ByVal value As String)
            mBottomAreaText = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Art des Rahmens für den unteren Bereichs fest oder zeigt ihn an
    ''' </summary>
    ''' <value>
    ''' Wert aus der Enumeration e3DBorderStyle
    ''' </value>
    ''' <returns>
    ''' Wert aus der Enumeration e3DBorderStyle
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("BottomArea"), System.ComponentModel.Description("legt die Art des Rahmens für den unteren Bereichs fest oder zeigt ihn an")> Private m_BottomAreaBorderStyle3D As e3DBorderStyle = e3DBorderStyle.Adjust
    Public Property BottomAreaBorderStyle3D() As e3DBorderStyle
        Get
            If IsNothing(m_BottomAreaBorderStyle3D) Then
                m_BottomAreaBorderStyle3D = e3DBorderStyle.Adjust
            End If
            Return m_BottomAreaBorderStyle3D
        End Get
        Set(ByVal value As e3DBorderStyle)
            m_BottomAreaBorderStyle3D = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Schriftart für den unteren Bereich fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Font
    ''' </value>
    ''' <returns>
    ''' Font
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("BottomArea"), System.ComponentModel.Description("legt die Schriftart für den unteren Bereich fest oder zeigt sie an")> Private mBottomAreaFont As Font = New Font("Arial", 10, FontStyle.Regular)
    Public Property BottomAreaFont() As Font
        Get
            Return mBottomAreaFont
        End Get
        Set(ByVal value As Font)
            mBottomAreaFont = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Schriftfarbe für den unteren Bereich fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("BottomArea"), System.ComponentModel.Description("legt die Schriftfarbe für den unteren Bereich fest oder zeigt sie an")> Private mBottomAreaTextForeColor As Color = Color.Black
    Public Property BottomAreaTextForeColor() As System.Drawing.Color
        Get
            Return mBottomAreaTextForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mBottomAreaTextForeColor = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Grafik für den unteren Bereich fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Image
    ''' </value>
    ''' <returns>
    ''' Image
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("BottomArea"), System.ComponentModel.Description("legt die Grafik für den unteren Bereich fest oder zeigt sie an")> Private mBottomAreaImage As Image = Nothing
    Public Property BottomAreaImage() As System.Drawing.Image
        Get
            Return mBottomAreaImage
        End Get
        Set(ByVal value As System.Drawing.Image)
            mBottomAreaImage = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Abmessungen des unteren Bereichs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Rectangle
    ''' </value>
    ''' <returns>
    ''' Rectangle
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("BottomArea"), System.ComponentModel.Description("legt die Abmessungen des unteren Bereichs fest oder zeigt sie an")> Private mBottomAreaRect As Rectangle
    Public Property BottomAreaRect() As System.Drawing.Rectangle
        Get
            Return mBottomAreaRect
        End Get
        Set(ByVal value As System.Drawing.Rectangle)
            mBottomAreaRect = value
        End Set
    End Property

    ''' <summary>
    ''' legt die 1. Farbe des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 1. Farbe des Farbverlaufs fest oder zeigt sie an")> Private mBottomAreaGradientColor1 As Color = Color.Gold
    Public Property BottomAreaGradientColor1() As Color
        Get
            Return mBottomAreaGradientColor1
        End Get
        Set(ByVal value As Color)
            mBottomAreaGradientColor1 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die 2. Farbe des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 2. Farbe des Farbverlaufs fest oder zeigt sie an")> Private mBottomAreaGradientColor2 As Color = Color.DarkGoldenrod
    Public Property BottomAreaGradientColor2() As System.Drawing.Color
        Get
            Return mBottomAreaGradientColor2
        End Get
        Set(ByVal value As System.Drawing.Color)
            mBottomAreaGradientColor2 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Ausrichtung des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Wert aus der Enumeration eGradientOrientation
    ''' </value>
    ''' <returns>
    ''' Wert aus der Enumeration eGradientOrientation
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die Ausrichtung des Farbverlaufs fest oder zeigt sie an")> Private mBottomAreaGradientOrientation As eGradientOrientation = eGradientOrientation.Vertical
    Public Property BottomAreaGradientOrientation() As eGradientOrientation
        Get
            Return mBottomAreaGradientOrientation
        End Get
        Set(ByVal value As eGradientOrientation)
            mBottomAreaGradientOrientation = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Art des Rahmens fest oder zeigt ihn an
    ''' </summary>
    ''' <value>
    ''' Wert aus der Enumeration e3DBorderStyle
    ''' </value>
    ''' <returns>
    ''' Wert aus der Enumeration e3DBorderStyle
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("SideBar"), System.ComponentModel.Description("legt die Art des Rahmens fest oder zeigt ihn an")> Private m_SideBarBorderStyle3D As e3DBorderStyle = e3DBorderStyle.Adjust
    ''' <summary>
    ''' The e3DBorderStyle values are numerically equal to those of
    ''' System.Windows.Forms.Border3DStyle, and DrawSideBar passes this value straight to
    ''' ControlPaint.DrawBorder3D, where it is read by number. Any change to e3DBorderStyle must
    ''' keep that one-to-one match, or a different border is drawn.
    ''' </summary>
    Public Property SideBarBorderStyle3D() As e3DBorderStyle
        Get
            If IsNothing(m_SideBarBorderStyle3D) Then
                m_SideBarBorderStyle3D = e3DBorderStyle.Adjust
            End If
            Return m_SideBarBorderStyle3D
        End Get
        Set(ByVal value As e3DBorderStyle)
            m_SideBarBorderStyle3D = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Abmessungen der SideBar fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Rectangle
    ''' </value>
    ''' <returns>
    ''' Rectangle
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("SideBar"), System.ComponentModel.Description("legt die Abmessungen der SideBar fest oder zeigt sie an")> Private mSideBarRect As Rectangle
    ''' <summary>
    ''' DrawSideBar overwrites this on every call, and every menu draw function centers its icon on
    ''' it. Within one paint pass the sidebar must therefore be drawn before the entries, or the
    ''' icons are placed against the previous pass's sidebar.
    ''' </summary>
    Public Property SideBarRect() As System.Drawing.Rectangle
        Get
            Return mSideBarRect
        End Get
        Set(ByVal value As System.Drawing.Rectangle)
            mSideBarRect = value
        End Set
    End Property

    ''' <summary>
    ''' legt die Breite der SideBar fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Integer größer oder gleich 0
    ''' </value>
    ''' <returns>
    ''' Integer größer oder gleich 0
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("SideBar"), System.ComponentModel.Description("legt die Breite der SideBar fest oder zeigt sie an")> Private mSideBarWidth As Integer = 24
    ''' <summary>
    ''' Negative values are ignored without an error. 0 is allowed; DrawSideBar then draws either
    ''' nothing or, with two different colors, leaves the strip unpainted.
    ''' </summary>
    Public Property SideBarWidth() As Integer
        Get
            Return mSideBarWidth
        End Get
        Set(ByVal value As Integer)
            If value >= 0 Then
                mSideBarWidth = value
                Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' legt die 1. Farbe des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 1. Farbe des Farbverlaufs fest oder zeigt sie an")> Private mSideBarGradientColor1 As Color = Color.Gold
    Public Property SideBarGradientColor1() As Color
        Get
            Return mSideBarGradientColor1
        End Get
        Set(ByVal value As Color)
            mSideBarGradientColor1 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die 2. Farbe des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 2. Farbe des Farbverlaufs fest oder zeigt sie an")> Private mSideBarGradientColor2 As Color = Color.DarkGoldenrod
    Public Property SideBarGradientColor2() As System.Drawing.Color
        Get
            Return mSideBarGradientColor2
        End Get
        Set(ByVal value As System.Drawing.Color)
            mSideBarGradientColor2 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Ausrichtung des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Wert aus der Enumeration eGradientOrientation
    ''' </value>
    ''' <returns>
    ''' Wert aus der Enumeration eGradientOrientation
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die Ausrichtung des Farbverlaufs fest oder zeigt sie an")> Private mSideBarGradientOrientation As eGradientOrientation = eGradientOrientation.Horizontal
    Public Property SideBarGradientOrientation() As eGradientOrientation
        Get
            Return mSideBarGradientOrientation
        End Get
        Set(ByVal value As eGradientOrientation)
            mSideBarGradientOrientation = value
            Refresh()
        End Set
    End Property

    Dim MenuRectangles(MenuCount - 1) As Rectangle
    ''' <summary>
    ''' The mouse handlers read Length as soon as a rectangle is hit. This must therefore hold an
    ''' array before any MenuRectangles entry can be hit; otherwise the handler's Catch reports the
    ''' error in a message box.
    ''' </summary>
    Dim MenuRectanglesText() As String

    ''' <summary>
    ''' legt die Anzahl der Menü-Einträge fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Integer größer oder gleich 0
    ''' </value>
    ''' <returns>
    ''' Integer größer oder gleich 0
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt die Anzahl der Menü-Einträge fest oder zeigt sie an")> Private mMenuCount As Integer = 2
    ''' <summary>
    ''' Negative values are ignored without an error.
    ''' </summary>
    Public Property MenuCount() As Integer
        Get
            Return mMenuCount
        End Get
        Set(ByVal value As Integer)
            If value >= 0 Then
                mMenuCount = value
                Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' legt den Index des deaktivierten Menü-Eintrags fest oder zeigt ihn an
    ''' </summary>
    ''' <value>
    ''' Integer kleiner als Anzahl der Menü-Einträge
    ''' </value>
    ''' <returns>
    ''' Integer kleiner als Anzahl der Menü-Einträge
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt den Index des deaktivierten Menü-Eintrags fest oder zeigt ihn an")> Private mDisabledMenuIndex As Integer = -1
    ''' <summary>
    ''' The default of -1 disables nothing, and any value that is not a valid entry index matches no
    ''' entry either. Only one entry can be disabled at a time. The value is not checked against
    ''' MenuCount.
    ''' </summary>
    Public Property DisabledMenuIndex() As Integer
        Get
            Return mDisabledMenuIndex
        End Get
        Set(ByVal value As Integer)
            mDisabledMenuIndex = value
            Refresh()
        End Set
    End Property


    ''' <summary>
    ''' legt die 1. Farbe des Farbverlaufs des deaktivierten Menü-Eintags fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 1. Farbe des Farbverlaufs des deaktivierten Menü-Eintags fest oder zeigt sie an")> Private mDisabledMenuGradientColor1 As Color = Color.LightGray
    Public Property DisabledMenuGradientColor1() As System.Drawing.Color
        Get
            Return mDisabledMenuGradientColor1
        End Get
        Set(ByVal value As System.Drawing.Color)
            mDisabledMenuGradientColor1 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die 2. Farbe des Farbverlaufs des deaktivierten Menü-Eintrag fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 2. Farbe des Farbverlaufs des deaktivierten Menü-Eintrag fest oder zeigt sie an")> Private mDisabledMenuGradientColor2 As Color = Color.DarkGray
    Public Property DisabledMenuGradientColor2() As System.Drawing.Color
        Get
            Return mDisabledMenuGradientColor2
        End Get
        Set(ByVal value As System.Drawing.Color)
            mDisabledMenuGradientColor2 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Schriftfarbe des deaktivierten Menü-Eintrags fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt die Schriftfarbe des aktuellen Menüs beim Überfahren mit der Maus fest oder zeigt sie an")> Private mDisabledMenuForeColor As Color = Color.White
    Public Property DisabledMenuForeColor() As System.Drawing.Color
        Get
            Return mDisabledMenuForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mDisabledMenuForeColor = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt den Index des aktuellen Menü fest oder zeigt ihn an
    ''' </summary>
    ''' <value>
    ''' Integer kleiner als Anzahl der Menü-Einträge
    ''' </value>
    ''' <returns>
    ''' Integer kleiner als Anzahl der Menü-Einträge
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt den Index des aktuellen Menü fest oder zeigt ihn an")> Private mCurrentMenuIndex As Integer = -1
    ''' <summary>
    ''' -1 means no current entry. The setter repaints on every assignment without comparing the old
    ''' and new values.
    ''' </summary>
    Public Property CurrentMenuIndex() As Integer
        Get
            Return mCurrentMenuIndex
        End Get
        Set(ByVal value As Integer)
            mCurrentMenuIndex = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Positon mit Abmessungen des aktuellen Menü fest oder zeigt ihn an
    ''' </summary>
    ''' <value>
    ''' Rectangle
    ''' </value>
    ''' <returns>
    ''' Rectangle
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt die Positon mit Abmessungen des aktuellen Menü fest oder zeigt ihn an")> Private mCurrentMenuRectangle As Rectangle
    ''' <summary>
    ''' Assigning Nothing sets it to Rectangle.Empty. There is no repaint on set.
    ''' </summary>
    Public Property CurrentMenuRectangle() As System.Drawing.Rectangle
        Get
            Return mCurrentMenuRectangle
        End Get
        Set(ByVal value As System.Drawing.Rectangle)
            mCurrentMenuRectangle = value
        End Set
    End Property

    ''' <summary>
    ''' legt fest ob die Maustaste des aktuellen Menü-Eintrags gedrückt wurde oder legt sie fest
    ''' </summary>
    ''' <value>
    ''' Boolean True/False
    ''' </value>
    ''' <returns>
    ''' Boolean True/False
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt fest ob die Maustaste des aktuellen Menü-Eintrags gedrückt wurde oder legt sie fest")> Private mCurrentMenuMouseDown As Boolean = False
    ''' <summary>
    ''' Set True by MouseDown on an enabled entry and cleared on MouseUp; MouseMove leaves it alone.
    ''' </summary>
    Public Property CurrentMenuMouseDown() As Boolean
        Get
            Return mCurrentMenuMouseDown
        End Get
        Set(ByVal value As Boolean)
            mCurrentMenuMouseDown = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt den Text des aktuellen Menü-Eintrags fest oder zeigt ihn an
    ''' </summary>
    ''' <value>
    ''' String
    ''' </value>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt den Text des aktuellen Menü-Eintrags fest oder zeigt ihn an")> Private mCurrentMenuText As String = String.Empty
    ''' <summary>
    ''' Not cleared after a click on an enabled entry, so it still holds that entry's text after
    ''' MenuClick returns. Mouse events overwrite it on each hit and clear it only when no entry is
    ''' hit.
    ''' </summary>
    Public Property CurrentMenuText() As String
        Get
            Return mCurrentMenuText
        End Get
        Set(ByVal value As String)
            mCurrentMenuText = value
        End Set
    End Property

    ''' <summary>
    ''' legt die Größe der Menü-Grafik fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Integer größer 11
    ''' </value>
    ''' <returns>
    ''' Integer größer 11
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt die Größe der Menü-Grafik fest oder zeigt sie an")> Private mMenuImageSize As Integer = 16
    ''' <summary>
    ''' Values below 12 are ignored without an error. There is no repaint on set; the new size
    ''' appears on the next paint.
    ''' </summary>
    Public Property MenuImageSize() As Integer
        Get
            Return mMenuImageSize
        End Get
        Set(ByVal value As Integer)
            If value >= 12 Then
                mMenuImageSize = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' legt die Standard-Schriftart für die Menü-Einträge fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Font
    ''' </value>
    ''' <returns>
    ''' Font
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt die Standard-Schriftart für die Menü-Einträge fest oder zeigt sie an")> Private mMenuFont As Font = New Font("Arial", 10, FontStyle.Regular)
    ''' <summary>
    ''' This font's height centers the entry text vertically in every state, including hover and
    ''' disabled.
    ''' </summary>
    Public Property MenuFont() As Font
        Get
            Return mMenuFont
        End Get
        Set(ByVal value As Font)
            mMenuFont = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Standard-Schriftfarbe für die Menü-Einträge fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt die Standard-Schriftfarbe für die Menü-Einträge fest oder zeigt sie an")> Private mMenuForeColor As Color = Color.Black
    Public Property MenuForeColor() As System.Drawing.Color
        Get
            Return mMenuForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mMenuForeColor = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Menü-Texte mit Trennzeichen fest oder zeigt sie an (z.B. Datei,Bearbeiten,Ansicht,...)
    ''' </summary>
    ''' <value>
    ''' String
    ''' </value>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt die Menü-Texte mit Trennzeichen fest oder zeigt sie an (z.B. Datei,Bearbeiten,Ansicht,...)")> Private mMenuTextArray As String
    ''' <summary>
    ''' The draw functions skip all entry text while this is null or empty.
    ''' </summary>
    Public Property MenuTextArray() As String
        Get
            Return mMenuTextArray
        End Get
        Set(ByVal value As String)
            mMenuTextArray = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt das Trennzeichen für das Splitten der MenuTextArray fest oder zeigt es an
    ''' </summary>
    ''' <value>
    ''' String (1 Zeichen)
    ''' </value>
    ''' <returns>
    ''' String (1 Zeichen)
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt das Trennzeichen für das Splitten der MenuTextArray fest oder zeigt es an")> Private mMenuTextArrayDelimitor As String = ","
    ''' <summary>
    ''' There is no repaint on set; a new delimiter takes effect on the next paint.
    ''' </summary>
    Public Property MenuTextArrayDelimitor() As String
        Get
            Return mMenuTextArrayDelimitor
        End Get
        Set(ByVal value As String)
            mMenuTextArrayDelimitor = value
        End Set
    End Property

    ''' <summary>
    ''' legt die 1. Farbe des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 1. Farbe des Farbverlaufs fest oder zeigt sie an")> Private mMenuGradientColor1 As Color = Color.Gold
    Public Property MenuGradientColor1() As Color
        Get
            Return mMenuGradientColor1
        End Get
        Set(ByVal value As Color)
            mMenuGradientColor1 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die 2. Farbe des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 2. Farbe des Farbverlaufs fest oder zeigt sie an")> Private mMenuGradientColor2 As Color = Color.DarkGoldenrod
    Public Property MenuGradientColor2() As System.Drawing.Color
        Get
            Return mMenuGradientColor2
        End Get
        Set(ByVal value As System.Drawing.Color)
            mMenuGradientColor2 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Ausrichtung des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Wert aus der Enumeration eGradientOrientation
    ''' </value>
    ''' <returns>
    ''' Wert aus der Enumeration eGradientOrientation
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die Ausrichtung des Farbverlaufs fest oder zeigt sie an")> Private mMenuGradientOrientation As eGradientOrientation = eGradientOrientation.Vertical
    Public Property MenuGradientOrientation() As eGradientOrientation
        Get
            Return mMenuGradientOrientation
        End Get
        Set(ByVal value As eGradientOrientation)
            mMenuGradientOrientation = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Schriftart des aktuellen Menüs beim Überfahren mit der Maus fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Font
    ''' </value>
    ''' <returns>
    ''' Font
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt die Schriftart des aktuellen Menüs beim Überfahren mit der Maus fest oder zeigt sie an")> Private mMenuFontMouseMove As Font = New Font("Arial", 10, FontStyle.Bold)
    ''' <summary>
    ''' There is no repaint on set; the new font shows on the next paint.
    ''' </summary>
    Public Property MenuFontMouseMove() As Font
        Get
            Return mMenuFontMouseMove
        End Get
        Set(ByVal value As Font)
            mMenuFontMouseMove = value
        End Set
    End Property

    ''' <summary>
    ''' legt die Schriftfarbe des aktuellen Menüs beim Überfahren mit der Maus fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Menu"), System.ComponentModel.Description("legt die Schriftfarbe des aktuellen Menüs beim Überfahren mit der Maus fest oder zeigt sie an")> Private mMenuForeColorMouseMove As Color = Color.White
    Public Property MenuForeColorMouseMove() As System.Drawing.Color
        Get
            Return mMenuForeColorMouseMove
        End Get
        Set(ByVal value As System.Drawing.Color)
            mMenuForeColorMouseMove = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die 1. Farbe des Farbverlaufs des aktuellen Menüs beim Überfahren mit der Maus fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 1. Farbe des Farbverlaufs des aktuellen Menüs beim Überfahren mit der Maus fest oder zeigt sie an")> Private mMenuGradientColorMouseMove1 As Color = Color.White
    ''' <summary>
    ''' There is no repaint on set, unlike the second color.
    ''' </summary>
    Public Property MenuGradientColorMouseMove1() As System.Drawing.Color
        Get
            Return mMenuGradientColorMouseMove1
        End Get
        Set(ByVal value As System.Drawing.Color)
            mMenuGradientColorMouseMove1 = value
        End Set
    End Property

    ''' <summary>
    ''' legt die 2. Farbe des Farbverlaufs des aktuellen Menüs beim Überfahren mit der Maus fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Color
    ''' </value>
    ''' <returns>
    ''' Color
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die 2. Farbe des Farbverlaufs des aktuellen Menüs beim Überfahren mit der Maus fest oder zeigt sie an")> Private mMenuGradientColorMouseMove2 As Color = Color.Black
    Public Property MenuGradientColorMouseMove2() As System.Drawing.Color
        Get
            Return mMenuGradientColorMouseMove2
        End Get
        Set(ByVal value As System.Drawing.Color)
            mMenuGradientColorMouseMove2 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' legt die Ausrichtung des Farbverlaufs fest oder zeigt sie an
    ''' </summary>
    ''' <value>
    ''' Wert aus der Enumeration eGradientOrientation
    ''' </value>
    ''' <returns>
    ''' Wert aus der Enumeration eGradientOrientation
    ''' </returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Farbverlauf"), System.ComponentModel.Description("legt die Ausrichtung des Farbverlaufs fest oder zeigt sie an")> Private mMenuGradientOrientationMouseMove As eGradientOrientation = eGradientOrientation.Vertical
    Public Property MenuGradientOrientationMouseMove() As eGradientOrientation
        Get
            Return mMenuGradientOrientationMouseMove
        End Get
        Set(ByVal value As eGradientOrientation)
            mMenuGradientOrientationMouseMove = value
            Refresh()
        End Set
    End Property

#End Region

#Region "Events"

    ''' <summary>
    ''' Benutzerdefiniertes Event für den Click auf einen Menü-Eintrag
    ''' </summary>
    ''' <remarks></remarks>
    Public Event MenuClick As EventHandler

    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached. Exceptions from handlers reach the
    ''' Catch of the calling mouse handler.
    ''' </summary>
    Protected Sub OnMenu_Click(ByVal e As EventArgs)
        RaiseEvent MenuClick(Me, e)
    End Sub

    ''' <summary>
    ''' Benutzerdefiniertes Event für den Click auf die Grafik des oberen Bereichs
    ''' </summary>
    ''' <remarks></remarks>
    Public Event TopAreaImageClick As EventHandler

    ''' <summary>
    ''' Raised only on mouse release inside TopAreaImageRect, and only while
    ''' UseTopAreaImageClickEvent is True.
    ''' </summary>
    Protected Sub OnTopAreaImage_Click(ByVal e As EventArgs)
        RaiseEvent TopAreaImageClick(Me, e)
    End Sub

#End Region

#Region "Declarations"

#Region "Functions"

    ''' <summary>
    ''' Funktion für die Ermittlung der Position der oberen linken Ecke einer Grafik, die in ein Rechteck gezeichnet werden soll
    ''' </summary>
    ''' <param name="oRectangle">Rechteck in dem die Grafik gezeichnet wird</param>
    ''' <param name="oImage">Grafik die in das Rechteck gezeichnet wird</param>
    ''' <returns>X Position als Integer</returns>
    ''' <remarks></remarks>
    Private Function ImagePointX(ByVal oRectangle As Rectangle, ByVal oImage As Image) As Integer
        ' With / the halves are computed as Double, and the sum is rounded back to Integer with
        ' halves going to the nearest even number. Example: rectangle X 10, width 100 and image
        ' width 31 give 10 + 50 - 15.5 = 44.5, returned as 44. An image wider than the rectangle
        ' gets an X left of the rectangle.
        Return oRectangle.X + (oRectangle.Width / 2 - oImage.Width / 2)
    End Function

    ''' <summary>
    ''' Funktion für die Ermittlung der Position der oberen linken Ecke einer Grafik, die in ein Rechteck gezeichnet werden soll
    ''' </summary>
    ''' <param name="oRectangle">Rechteck in dem die Grafik gezeichnet wird</param>
    ''' <param name="oImage">Grafik die in das Rechteck gezeichnet wird</param>
    ''' <returns>Y Position als Integer</returns>
    ''' <remarks></remarks>
    Private Function ImagePointY(ByVal oRectangle As Rectangle, ByVal oImage As Image) As Integer
        ' The same centering, done vertically. Example: rectangle Y 0, height 24 and image height
        ' 16 give 0 + 12 - 8 = 4.
        Return oRectangle.Y + (oRectangle.Height / 2 - oImage.Height / 2)
    End Function

    ''' <summary>
    ''' Funktion die die Höhe einer Zeichenkette anhand des FontStyles ermittelt
    ''' </summary>
    ''' <param name="FromString">Zeichenkette die berechnet werden soll</param>
    ''' <param name="Font">benutzter Font</param>
    ''' <returns>Höhe der Zeichenkette als Integer</returns>
    ''' <remarks></remarks>
    Private Function GetStringHeight(ByVal FromString As String, ByVal Font As Font) As Integer
        ' Measures on a Graphics made from a 1x1 bitmap, so it also works outside a paint event.
        ' The Single height is rounded to Integer, for example 18.4 becomes 18. MeasureString adds
        ' some padding around the glyphs, so the result is a little taller than the visible text.
        Using oBitmap As New Bitmap(1, 1), oGraphics As Graphics = System.Drawing.Graphics.FromImage(oBitmap)
            Return oGraphics.MeasureString(FromString, Font).Height
        End Using
    End Function

    ''' <summary>
    ''' Funktion die die Größe einer Zeichenkette anhand des FontStyles ermittelt
    ''' </summary>
    ''' <param name="FromString">Zeichenkette die berechnet werden soll</param>
    ''' <param name="Font">benutzter Font</param>
    ''' <returns>Breite der Zeichenkette als Integer</returns>
    ''' <remarks></remarks>
    Private Function GetStringWidth(ByVal FromString As String, ByVal Font As Font) As Integer
        ' The same measurement for the width, with the Single result rounded the same way.
        Using oBitmap As New Bitmap(1, 1), oGraphics As Graphics = System.Drawing.Graphics.FromImage(oBitmap)
            Return oGraphics.MeasureString(FromString, Font).Width
        End Using
    End Function

    ''' <summary>
    ''' Funktion die die Höhe des oberen oder unteren Bereichs anhand der Schriftgröße und der Grafik ermittelt
    ''' </summary>
    ''' <param name="Font">Schriftart des Bereichs</param>
    ''' <param name="oImage">Grafik des Bereichs oder Nothing</param>
    ''' <returns>Höhe des Bereichs als Integer</returns>
    ''' <remarks></remarks>
    Private Function GetAreaHeight(ByVal Font As Font, ByVal oImage As Image) As Integer
        ' Two pixels per point of the font size, or the image height where that is taller, plus a
        ' margin of 9 pixels. Example: a 12 point font gives 33 and a 10 point font 29, as in the
        ' designer; a 32 pixel image with the 12 point font gives 41.
        Dim iHeight As Integer = CInt(Font.SizeInPoints * 2)
        If Not IsNothing(oImage) Then
            iHeight = Math.Max(iHeight, oImage.Height)
        End If
        Return iHeight + 9
    End Function

#End Region

#End Region

#Region "DrawFunctions"

    ''' <summary>
    ''' Funktion die die SideBar des CustomStartMenu zeichnet
    ''' </summary>
    ''' <param name="TopRectangle">Rechteck  des oberen Bereichs des Menü-Controls</param>
    ''' <param name="BottomRectangle">Rechteck  des unteren Bereichs des Menü-Controls</param>
    ''' <param name="e">PaintEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DrawSideBar(ByVal TopRectangle As Rectangle, ByVal BottomRectangle As Rectangle, ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            ' This is the gap between the two areas less two pixels. Example: TopRectangle Y 0 and
            ' height 60 with BottomRectangle Y 300 gives 300 - 60 - 2 = 238. With the top edge at
            ' 61 below, the strip ends at 299, leaving one free pixel against each area.
            Dim iSideBarHeight As Integer = BottomRectangle.Y - (TopRectangle.Y + TopRectangle.Height) - 2
            ' The top edge comes from the TopAreaRect property while the height comes from the
            ' TopRectangle parameter, so both must describe the same area for the one-pixel gaps
            ' to hold. SideBarWidth may be 0. The solid fill then draws nothing, while the
            ' gradient brush constructor throws on the empty rectangle and the Catch leaves the
            ' strip unpainted.
            SideBarRect = New Rectangle(Me.Padding.Left, TopAreaRect.Y + TopAreaRect.Height + 1, SideBarWidth, iSideBarHeight)
            ' Equal colors take a plain solid fill. Color equality also compares the named-color
            ' state, so a named color and the same ARGB value built with FromArgb still take the
            ' gradient path, which looks the same.
            If SideBarGradientColor1 = SideBarGradientColor2 Then
                ' FromArgb with 255 forces full opacity and drops the configured alpha. Every fill
                ' in this control does the same; Color.Transparent, ARGB 0,255,255,255, is painted
                ' as opaque white.
                Using oBrush As New SolidBrush(Color.FromArgb(255, SideBarGradientColor1.R, SideBarGradientColor1.G, SideBarGradientColor1.B))
                    e.Graphics.FillRectangle(oBrush, SideBarRect)
                End Using
                ' An e3DBorderStyle is passed where Border3DStyle is expected, so it is taken by
                ' its numeric value. Both enums must keep equal numbers.
                ControlPaint.DrawBorder3D(e.Graphics, SideBarRect, SideBarBorderStyle3D)
            Else
                Dim oGradientBrush As System.Drawing.Drawing2D.LinearGradientBrush = Nothing

                ' There is no Case Else. A value outside eGradientOrientation leaves the brush
                ' Nothing, and the fill below throws into the Catch.
                Select Case SideBarGradientOrientation
                    Case eGradientOrientation.Horizontal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(SideBarRect, Color.FromArgb(255, SideBarGradientColor1.R, SideBarGradientColor1.G, SideBarGradientColor1.B), Color.FromArgb(255, SideBarGradientColor2.R, SideBarGradientColor2.G, SideBarGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                    Case eGradientOrientation.Vertical
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(SideBarRect, Color.FromArgb(255, SideBarGradientColor1.R, SideBarGradientColor1.G, SideBarGradientColor1.B), Color.FromArgb(255, SideBarGradientColor2.R, SideBarGradientColor2.G, SideBarGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                    Case eGradientOrientation.ForwardDiagonal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(SideBarRect, Color.FromArgb(255, SideBarGradientColor1.R, SideBarGradientColor1.G, SideBarGradientColor1.B), Color.FromArgb(255, SideBarGradientColor2.R, SideBarGradientColor2.G, SideBarGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
                    Case eGradientOrientation.BackwardDiagonal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(SideBarRect, Color.FromArgb(255, SideBarGradientColor1.R, SideBarGradientColor1.G, SideBarGradientColor1.B), Color.FromArgb(255, SideBarGradientColor2.R, SideBarGradientColor2.G, SideBarGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
                End Select

                e.Graphics.FillRectangle(oGradientBrush, SideBarRect)
                oGradientBrush.Dispose()

                ControlPaint.DrawBorder3D(e.Graphics, SideBarRect, SideBarBorderStyle3D)
            End If

        Catch ex As Exception
            'Nichts ausführen, da ansonsten der Load-Vorgang des Controls abgebrochen wird und eine Exception ausgelöst wird.
        End Try
    End Sub

    ''' <summary>
    ''' Funktion die die Menüs als deaktiviert zeichnet
    ''' </summary>
    ''' <param name="oRectangle">Rechteck des Menüs</param>
    ''' <param name="iCurrentMenu">Index des Menüs</param>
    ''' <param name="e">PaintEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DrawDisabledMenü(ByVal oRectangle As Rectangle, ByVal iCurrentMenu As Integer, ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            ' The disabled entry always gets a flat border, whatever the configured border styles
            ' are.
            If DisabledMenuGradientColor1 = DisabledMenuGradientColor2 Then
                Using oBrush As New SolidBrush(Color.FromArgb(255, DisabledMenuGradientColor1.R, DisabledMenuGradientColor1.G, DisabledMenuGradientColor1.B))
                    e.Graphics.FillRectangle(oBrush, oRectangle)
                End Using
                ControlPaint.DrawBorder3D(e.Graphics, oRectangle, Border3DStyle.Flat)
            Else
                Dim oGradientBrush As System.Drawing.Drawing2D.LinearGradientBrush = Nothing

                ' The disabled entry shares MenuGradientOrientation with normal entries; only its
                ' colors are separate.
                Select Case MenuGradientOrientation
                    Case eGradientOrientation.Horizontal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, DisabledMenuGradientColor1.R, DisabledMenuGradientColor1.G, DisabledMenuGradientColor1.B), Color.FromArgb(255, DisabledMenuGradientColor2.R, DisabledMenuGradientColor2.G, DisabledMenuGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                    Case eGradientOrientation.Vertical
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, DisabledMenuGradientColor1.R, DisabledMenuGradientColor1.G, DisabledMenuGradientColor1.B), Color.FromArgb(255, DisabledMenuGradientColor2.R, DisabledMenuGradientColor2.G, DisabledMenuGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                    Case eGradientOrientation.ForwardDiagonal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, DisabledMenuGradientColor1.R, DisabledMenuGradientColor1.G, DisabledMenuGradientColor1.B), Color.FromArgb(255, DisabledMenuGradientColor2.R, DisabledMenuGradientColor2.G, DisabledMenuGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
                    Case eGradientOrientation.BackwardDiagonal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, DisabledMenuGradientColor1.R, DisabledMenuGradientColor1.G, DisabledMenuGradientColor1.B), Color.FromArgb(255, DisabledMenuGradientColor2.R, DisabledMenuGradientColor2.G, DisabledMenuGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
                End Select

                e.Graphics.FillRectangle(oGradientBrush, oRectangle)
                oGradientBrush.Dispose()

                ControlPaint.DrawBorder3D(e.Graphics, oRectangle, Border3DStyle.Flat)
            End If

            ' wenn eine Grafik vorhanden ist diese zeichnen
            Try
                ' Entries whose index is at or beyond the ImageList count are drawn without an
                ' icon. This inner Try keeps a failure in icon drawing from stopping the text
                ' below.
                If Not IsNothing(Me.ImageList) AndAlso iCurrentMenu <= Me.ImageList.Images.Count - 1 AndAlso Not IsNothing(Me.ImageList.Images(iCurrentMenu)) Then
                    ' The icon is scaled to a MenuImageSize square regardless of its aspect ratio.
                    Using oImage As Image = New Bitmap(Me.ImageList.Images(iCurrentMenu), MenuImageSize, MenuImageSize)
                        ' Grafik zeichnen
                        ' horizontale Position der ImageList berechnen
                        Dim ImageHPos As New PointF(CSng(SideBarRect.X + SideBarRect.Width / 2 - oImage.Height / 2 - 1), CSng(oRectangle.Y + oRectangle.Height / 2 - oImage.Height / 2 - 1))
                        ' X is centered on the sidebar using the image height, which equals the width
                        ' only because of the square scaling above. The extra -1 in the point shifts
                        ' the icon one pixel up and left compared with a normal entry. Example:
                        ' sidebar X 0 and width 24, entry Y 100 and height 30, icon 16 give (3, 106)
                        ' here and (4, 107) in DrawDefaultMenü.
                        e.Graphics.DrawImage(oImage, ImageHPos)
                    End Using

                End If
            Catch ex As Exception
            End Try


            ' wenn Text vorhanden ist diesen zeichnen
            Try
                ' Text needs both a non-empty MenuTextArray and a slot in MenuRectanglesText for
                ' this index. AndAlso stops before MenuRectanglesText is read when MenuTextArray
                ' is empty.
                If Not String.IsNullOrEmpty(MenuTextArray) AndAlso iCurrentMenu <= MenuRectanglesText.Length - 1 AndAlso Not IsNothing(MenuRectanglesText(iCurrentMenu)) Then

                    If Not String.IsNullOrEmpty(MenuRectanglesText(iCurrentMenu)) Then
                        ' Padding.Left is added on top of the rectangle's own X, and the vertical
                        ' center uses the measured height of MenuFont. Example: Padding.Left 3,
                        ' entry X 28, Y 100, height 30 and a text height of 16 give the point (33,
                        ' 107).
                        Dim TextPoint As New PointF(Me.Padding.Left + oRectangle.X + 2, CSng(oRectangle.Y + (oRectangle.Height / 2 - GetStringHeight(MenuRectanglesText(iCurrentMenu), MenuFont) / 2)))
                        Using oBrush As New SolidBrush(DisabledMenuForeColor)
                            e.Graphics.DrawString(MenuRectanglesText(iCurrentMenu), MenuFont, oBrush, TextPoint)
                        End Using
                    End If

                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
            'Nichts ausführen, da ansonsten der Load-Vorgang des Controls abgebrochen wird und eine Exception ausgelöst wird.
        End Try
    End Sub

    ''' <summary>
    ''' Funktion die die Menüs zeichnet
    ''' </summary>
    ''' <param name="oRectangle">Rechteck des Menüs</param>
    ''' <param name="iCurrentMenu">Index des Menüs</param>
    ''' <param name="e">PaintEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DrawDefaultMenü(ByVal oRectangle As Rectangle, ByVal iCurrentMenu As Integer, ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            If MenuGradientColor1 = MenuGradientColor2 Then
                Using oBrush As New SolidBrush(Color.FromArgb(255, MenuGradientColor1.R, MenuGradientColor1.G, MenuGradientColor1.B))
                    e.Graphics.FillRectangle(oBrush, oRectangle)
                End Using
                ControlPaint.DrawBorder3D(e.Graphics, oRectangle, Border3DStyle.Flat)
            Else
                Dim oGradientBrush As System.Drawing.Drawing2D.LinearGradientBrush = Nothing

                Select Case MenuGradientOrientation
                    Case eGradientOrientation.Horizontal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColor1.R, MenuGradientColor1.G, MenuGradientColor1.B), Color.FromArgb(255, MenuGradientColor2.R, MenuGradientColor2.G, MenuGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                    Case eGradientOrientation.Vertical
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColor1.R, MenuGradientColor1.G, MenuGradientColor1.B), Color.FromArgb(255, MenuGradientColor2.R, MenuGradientColor2.G, MenuGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                    Case eGradientOrientation.ForwardDiagonal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColor1.R, MenuGradientColor1.G, MenuGradientColor1.B), Color.FromArgb(255, MenuGradientColor2.R, MenuGradientColor2.G, MenuGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
                    Case eGradientOrientation.BackwardDiagonal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColor1.R, MenuGradientColor1.G, MenuGradientColor1.B), Color.FromArgb(255, MenuGradientColor2.R, MenuGradientColor2.G, MenuGradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
                End Select

                ' The gradient path draws no border here; only the solid path above adds the flat
                ' one.
                e.Graphics.FillRectangle(oGradientBrush, oRectangle)
                oGradientBrush.Dispose()

            End If

            ' wenn eine Grafik vorhanden ist diese zeichnen
            Try
                If Not IsNothing(Me.ImageList) AndAlso iCurrentMenu <= Me.ImageList.Images.Count - 1 AndAlso Not IsNothing(Me.ImageList.Images(iCurrentMenu)) Then
                    Using oImage As Image = New Bitmap(Me.ImageList.Images(iCurrentMenu), MenuImageSize, MenuImageSize)
                        ' Grafik zeichnen
                        ' horizontale Position der ImageList berechnen
                        Dim ImageHPos As New PointF(CSng(SideBarRect.X + SideBarRect.Width / 2 - oImage.Height / 2), CSng(oRectangle.Y + oRectangle.Height / 2 - oImage.Height / 2))
                        e.Graphics.DrawImage(oImage, ImageHPos)
                    End Using
                End If
            Catch ex As Exception
            End Try


            ' wenn Text vorhanden ist diesen zeichnen
            Try
                If Not String.IsNullOrEmpty(MenuTextArray) AndAlso iCurrentMenu <= MenuRectanglesText.Length - 1 AndAlso Not IsNothing(MenuRectanglesText(iCurrentMenu)) Then

                    If Not String.IsNullOrEmpty(MenuRectanglesText(iCurrentMenu)) Then
                        Dim TextPoint As New PointF(Me.Padding.Left + oRectangle.X + 2, CSng(oRectangle.Y + (oRectangle.Height / 2 - GetStringHeight(MenuRectanglesText(iCurrentMenu), MenuFont) / 2)))
                        Using oBrush As New SolidBrush(MenuForeColor)
                            e.Graphics.DrawString(MenuRectanglesText(iCurrentMenu), MenuFont, oBrush, TextPoint)
                        End Using
                    End If

                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
            'Nichts ausführen, da ansonsten der Load-Vorgang des Controls abgebrochen wird und eine Exception ausgelöst wird.
        End Try
    End Sub

    ''' <summary>
    ''' Funktion die das Menü, über dem die Maus ist, zeichnet
    ''' </summary>
    ''' <param name="oRectangle">Rechteck des Menüs</param>
    ''' <param name="iCurrentMenu">Index des Menüs</param>
    ''' <param name="bMouseDown">true wenn MouseDown aufgerufen wurde</param>
    ''' <param name="e">PaintEventArgs</param>
    ''' <remarks></remarks>
    Private Sub DrawMouseMoveMenu(ByVal oRectangle As Rectangle, ByVal iCurrentMenu As Integer, ByVal bMouseDown As Boolean, ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            If MenuGradientColorMouseMove1 = MenuGradientColorMouseMove2 Then
                Using oBrush As New SolidBrush(Color.FromArgb(255, MenuGradientColorMouseMove1.R, MenuGradientColorMouseMove1.G, MenuGradientColorMouseMove1.B))
                    e.Graphics.FillRectangle(oBrush, oRectangle)
                End Using
                If Not bMouseDown Then
                    ControlPaint.DrawBorder3D(e.Graphics, oRectangle, Border3DStyle.Bump)
                Else
                    ControlPaint.DrawBorder3D(e.Graphics, oRectangle, Border3DStyle.Sunken)
                End If
            Else
                If Not bMouseDown Then
                    Dim oGradientBrush As System.Drawing.Drawing2D.LinearGradientBrush = Nothing

                    Select Case MenuGradientOrientationMouseMove
                        Case eGradientOrientation.Horizontal
                            oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColorMouseMove1.R, MenuGradientColorMouseMove1.G, MenuGradientColorMouseMove1.B), Color.FromArgb(255, MenuGradientColorMouseMove2.R, MenuGradientColorMouseMove2.G, MenuGradientColorMouseMove2.B), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                        Case eGradientOrientation.Vertical
                            oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColorMouseMove1.R, MenuGradientColorMouseMove1.G, MenuGradientColorMouseMove1.B), Color.FromArgb(255, MenuGradientColorMouseMove2.R, MenuGradientColorMouseMove2.G, MenuGradientColorMouseMove2.B), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                        Case eGradientOrientation.ForwardDiagonal
                            oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColorMouseMove1.R, MenuGradientColorMouseMove1.G, MenuGradientColorMouseMove1.B), Color.FromArgb(255, MenuGradientColorMouseMove2.R, MenuGradientColorMouseMove2.G, MenuGradientColorMouseMove2.B), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
                        Case eGradientOrientation.BackwardDiagonal
                            oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColorMouseMove1.R, MenuGradientColorMouseMove1.G, MenuGradientColorMouseMove1.B), Color.FromArgb(255, MenuGradientColorMouseMove2.R, MenuGradientColorMouseMove2.G, MenuGradientColorMouseMove2.B), System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
                    End Select

                    e.Graphics.FillRectangle(oGradientBrush, oRectangle)
                    oGradientBrush.Dispose()

                    ControlPaint.DrawBorder3D(e.Graphics, oRectangle, Border3DStyle.Bump)
                Else
                    ' In the gradient case the two hover colors are swapped while pressed, so the
                    ' gradient runs the other way. That reversal is what sets the pressed look
                    ' apart from plain hover.
                    Dim oGradientBrush As System.Drawing.Drawing2D.LinearGradientBrush = Nothing

                    Select Case MenuGradientOrientationMouseMove
                        Case eGradientOrientation.Horizontal
                            oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColorMouseMove2.R, MenuGradientColorMouseMove2.G, MenuGradientColorMouseMove2.B), Color.FromArgb(255, MenuGradientColorMouseMove1.R, MenuGradientColorMouseMove1.G, MenuGradientColorMouseMove1.B), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                        Case eGradientOrientation.Vertical
                            oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColorMouseMove2.R, MenuGradientColorMouseMove2.G, MenuGradientColorMouseMove2.B), Color.FromArgb(255, MenuGradientColorMouseMove1.R, MenuGradientColorMouseMove1.G, MenuGradientColorMouseMove1.B), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                        Case eGradientOrientation.ForwardDiagonal
                            oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColorMouseMove2.R, MenuGradientColorMouseMove2.G, MenuGradientColorMouseMove2.B), Color.FromArgb(255, MenuGradientColorMouseMove1.R, MenuGradientColorMouseMove1.G, MenuGradientColorMouseMove1.B), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
                        Case eGradientOrientation.BackwardDiagonal
                            oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, MenuGradientColorMouseMove2.R, MenuGradientColorMouseMove2.G, MenuGradientColorMouseMove2.B), Color.FromArgb(255, MenuGradientColorMouseMove1.R, MenuGradientColorMouseMove1.G, MenuGradientColorMouseMove1.B), System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
                    End Select

                    e.Graphics.FillRectangle(oGradientBrush, oRectangle)
                    oGradientBrush.Dispose()
                    ControlPaint.DrawBorder3D(e.Graphics, oRectangle, Border3DStyle.Bump)
                End If
            End If

            ' wenn eine Grafik vorhanden ist diese zeichnen
            Try
                If Not IsNothing(Me.ImageList) AndAlso iCurrentMenu <= Me.ImageList.Images.Count - 1 AndAlso Not IsNothing(Me.ImageList.Images(iCurrentMenu)) Then
                    Using oImage As Image = New Bitmap(Me.ImageList.Images(iCurrentMenu), MenuImageSize, MenuImageSize)
                        ' Grafik zeichnen
                        ' horizontale Position der ImageList berechnen
                        Dim ImageHPos As New PointF(CSng(SideBarRect.X + SideBarRect.Width / 2 - oImage.Height / 2 - 1), CSng(oRectangle.Y + oRectangle.Height / 2 - oImage.Height / 2 - 1))
                        ' The point above uses the same one-pixel up-left offset as the disabled
                        ' entry.
                        e.Graphics.DrawImage(oImage, ImageHPos)
                    End Using
                End If
            Catch ex As Exception
            End Try


            ' wenn Text vorhanden ist diesen zeichnen
            Try
                If Not String.IsNullOrEmpty(MenuTextArray) AndAlso iCurrentMenu <= MenuRectanglesText.Length - 1 AndAlso Not IsNothing(MenuRectanglesText(iCurrentMenu)) Then

                    If Not String.IsNullOrEmpty(MenuRectanglesText(iCurrentMenu)) Then
                        Dim TextPoint As New PointF(Me.Padding.Left + oRectangle.X + 2, CSng(oRectangle.Y + (oRectangle.Height / 2 - GetStringHeight(MenuRectanglesText(iCurrentMenu), MenuFont) / 2)))
                        ' Drawn with MenuFontMouseMove, while the point above is centered with
                        ' MenuFont's height. The vertical position is therefore the one a normal
                        ' entry would get.
                        Using oBrush As New SolidBrush(MenuForeColorMouseMove)
                            e.Graphics.DrawString(MenuRectanglesText(iCurrentMenu), MenuFontMouseMove, oBrush, TextPoint)
                        End Using
                    End If

                End If
            Catch ex As Exception
            End Try


        Catch ex As Exception
            'Nichts ausführen, da ansonsten der Load-Vorgang des Controls abgebrochen wird und eine Exception ausgelöst wird.
        End Try
    End Sub

    ''' <summary>
    ''' Funktion die den oberen oder unteren Bereich mit Farbverlauf, Rahmen, Grafik und Text zeichnet
    ''' </summary>
    ''' <param name="oRectangle">Rechteck des Bereichs</param>
    ''' <param name="oImage">Grafik des Bereichs oder Nothing</param>
    ''' <param name="e">PaintEventArgs</param>
    ''' <returns>Rechteck der gezeichneten Grafik, ohne Grafik Rectangle.Empty</returns>
    ''' <remarks></remarks>
    Private Function DrawArea(ByVal oRectangle As Rectangle, ByVal GradientColor1 As Color, ByVal GradientColor2 As Color, ByVal GradientOrientation As eGradientOrientation, ByVal BorderStyle As e3DBorderStyle, ByVal oImage As Image, ByVal Text As String, ByVal Font As Font, ByVal ForeColor As Color, ByVal e As System.Windows.Forms.PaintEventArgs) As Rectangle
        Dim ImageRect As Rectangle = Rectangle.Empty
        Try
            If GradientColor1 = GradientColor2 Then
                Using oBrush As New SolidBrush(Color.FromArgb(255, GradientColor1.R, GradientColor1.G, GradientColor1.B))
                    e.Graphics.FillRectangle(oBrush, oRectangle)
                End Using
            Else
                Dim oGradientBrush As System.Drawing.Drawing2D.LinearGradientBrush = Nothing

                Select Case GradientOrientation
                    Case eGradientOrientation.Horizontal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, GradientColor1.R, GradientColor1.G, GradientColor1.B), Color.FromArgb(255, GradientColor2.R, GradientColor2.G, GradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                    Case eGradientOrientation.Vertical
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, GradientColor1.R, GradientColor1.G, GradientColor1.B), Color.FromArgb(255, GradientColor2.R, GradientColor2.G, GradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                    Case eGradientOrientation.ForwardDiagonal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, GradientColor1.R, GradientColor1.G, GradientColor1.B), Color.FromArgb(255, GradientColor2.R, GradientColor2.G, GradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
                    Case eGradientOrientation.BackwardDiagonal
                        oGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, Color.FromArgb(255, GradientColor1.R, GradientColor1.G, GradientColor1.B), Color.FromArgb(255, GradientColor2.R, GradientColor2.G, GradientColor2.B), System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
                End Select

                e.Graphics.FillRectangle(oGradientBrush, oRectangle)
                oGradientBrush.Dispose()
            End If
            ControlPaint.DrawBorder3D(e.Graphics, oRectangle, BorderStyle)

            ' Die Grafik wird links in einem Quadrat mit der Höhe des Bereichs zentriert, der Text
            ' im Rest des Bereichs.
            Dim TextRect As Rectangle = oRectangle
            If Not IsNothing(oImage) Then
                Dim ImageSquare As New Rectangle(oRectangle.X, oRectangle.Y, oRectangle.Height, oRectangle.Height)
                ImageRect = New Rectangle(ImagePointX(ImageSquare, oImage), ImagePointY(ImageSquare, oImage), oImage.Width, oImage.Height)
                e.Graphics.DrawImage(oImage, ImageRect)
                TextRect = New Rectangle(ImageSquare.Right, oRectangle.Y, oRectangle.Width - ImageSquare.Width, oRectangle.Height)
            End If

            If Not String.IsNullOrEmpty(Text) Then
                Dim TextPoint As New PointF(CSng(TextRect.X + (TextRect.Width - GetStringWidth(Text, Font)) / 2), CSng(TextRect.Y + (TextRect.Height - GetStringHeight(Text, Font)) / 2))
                Using oBrush As New SolidBrush(ForeColor)
                    e.Graphics.DrawString(Text, Font, oBrush, TextPoint)
                End Using
            End If
        Catch ex As Exception
            'Nichts ausführen, da ansonsten der Load-Vorgang des Controls abgebrochen wird und eine Exception ausgelöst wird.
        End Try
        Return ImageRect
    End Function

#End Region

    Public Sub New()
        ' The paint handler is attached with AddHandler once per instance. Attaching it a second
        ' time would draw everything twice per paint.
        AddHandler Me.Paint, AddressOf CustomStartMenu_Paint
    End Sub

#Region "ControlEvents"

    ''' <summary>
    ''' Lays out the top area, bottom area and entries inside Padding, keeps their rectangles for
    ''' the mouse handlers and draws them: areas, sidebar, entries, then the control's border.
    ''' </summary>
    Private Sub CustomStartMenu_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            Dim iWidth As Integer = Me.ClientSize.Width - Me.Padding.Horizontal
            Dim iBottomHeight As Integer = GetAreaHeight(BottomAreaFont, BottomAreaImage)
            TopAreaRect = New Rectangle(Me.Padding.Left, Me.Padding.Top, iWidth, GetAreaHeight(TopAreaFont, TopAreaImage))
            BottomAreaRect = New Rectangle(Me.Padding.Left, Me.ClientSize.Height - Me.Padding.Bottom - iBottomHeight, iWidth, iBottomHeight)

            TopAreaImageRect = DrawArea(TopAreaRect, TopAreaGradientColor1, TopAreaGradientColor2, TopAreaGradientOrientation, TopAreaBorderStyle3D, TopAreaImage, TopAreaText, TopAreaFont, TopAreaForeColor, e)
            DrawArea(BottomAreaRect, BottomAreaGradientColor1, BottomAreaGradientColor2, BottomAreaGradientOrientation, BottomAreaBorderStyle3D, BottomAreaImage, BottomAreaText, BottomAreaFont, BottomAreaTextForeColor, e)
            DrawSideBar(TopAreaRect, BottomAreaRect, e)

            ' The entries start one pixel right of the sidebar and at its top, one pixel apart, each
            ' high enough for its icon and its MenuFont text.
            MenuRectanglesText = Split(MenuTextArray, MenuTextArrayDelimitor)
            ReDim MenuRectangles(MenuCount - 1)
            Dim iMenuHeight As Integer = Math.Max(MenuImageSize, MenuFont.Height) + 8
            Dim iMenuX As Integer = SideBarRect.Right + 1
            For I As Integer = 0 To MenuCount - 1
                MenuRectangles(I) = New Rectangle(iMenuX, SideBarRect.Y + I * (iMenuHeight + 1), Me.ClientSize.Width - Me.Padding.Right - iMenuX, iMenuHeight)
                If I = DisabledMenuIndex Then
                    DrawDisabledMenü(MenuRectangles(I), I, e)
                ElseIf I = CurrentMenuIndex Then
                    DrawMouseMoveMenu(MenuRectangles(I), I, CurrentMenuMouseDown, e)
                Else
                    DrawDefaultMenü(MenuRectangles(I), I, e)
                End If
            Next

            ControlPaint.DrawBorder3D(e.Graphics, Me.ClientRectangle, BorderStyle3D)
        Catch ex As Exception
            'Nichts ausführen, da ansonsten der Load-Vorgang des Controls abgebrochen wird und eine Exception ausgelöst wird.
        End Try
    End Sub

    ''' <summary>
    ''' Refresh invalidates and repaints synchronously, so each resize step redraws at once.
    ''' </summary>
    Private Sub CustomStartMenu_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub

    Private Sub CustomStartMenu_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        Try
            Dim MenuFound As Boolean = False
            Dim Location As Point = New Point(e.X, e.Y)

            ' The top image is tested before the menu rectangles. Where the two overlap, the image
            ' wins and no menu entry is hit.
            If TopAreaImageRect.Contains(Location) Then
                If UseTopAreaImageClickEvent Then
                    ' The hand cursor is set only while the TopAreaImageClick handlers run and is
                    ' put back to the default right after they return.
                    Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
                    OnTopAreaImage_Click(EventArgs.Empty)
                    Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Else
                    Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                End If
            Else
                ' The first rectangle containing the point wins and Exit For ends the search, so
                ' overlapping entries resolve to the lower index.
                If MenuRectangles.Length > 0 Then

                    Dim I As Integer
                    For I = 0 To MenuRectangles.Length - 1
                        If MenuRectangles(I).Contains(Location) Then
                            ' Kontrolle, ob in der Text-Liste die ein und in der Rechteck-Liste die selbe Anzahl
                            ' an Elementen vorhanden ist.
                            ' Nur dann können evtl. Texte zugewiesen werden.
                            If MenuRectanglesText.Length - 1 >= I Then
                                ' The index setter repaints here, so the control is redrawn with
                                ' this entry as current before MenuClick is raised.
                                CurrentMenuText = MenuRectanglesText(I)
                                CurrentMenuIndex = I
                                CurrentMenuRectangle = MenuRectangles(I)

                                ' A disabled entry is still recorded as current but never raises
                                ' MenuClick. Its index is not reset afterwards, unlike on the
                                ' enabled path.
                                If DisabledMenuIndex = I Then
                                    ' Click-Event wird nicht ausgelöst
                                    CurrentMenuMouseDown = False
                                Else
                                    ' MenuClick handlers can read CurrentMenuIndex,
                                    ' CurrentMenuText and CurrentMenuRectangle while the event
                                    ' runs. Right after it returns, the index goes back to -1 and
                                    ' the rectangle to empty, but CurrentMenuText keeps the
                                    ' clicked entry's text.
                                    OnMenu_Click(EventArgs.Empty)
                                    CurrentMenuIndex = -1
                                End If

                                ' Runs for enabled and disabled hits alike. The MouseDown and
                                ' index setters each call Refresh, so a single click repaints the
                                ' control several times.
                                CurrentMenuMouseDown = False
                                CurrentMenuRectangle = Nothing
                                MenuFound = True
                            End If

                            Exit For
                        End If
                    Next

                End If

                ' A release outside every entry, or over an entry with no text slot, clears all
                ' current-menu state, including the pressed flag.
                If Not MenuFound Then
                    CurrentMenuText = String.Empty
                    CurrentMenuIndex = -1
                    CurrentMenuMouseDown = False
                    CurrentMenuRectangle = Nothing
                End If
            End If


        Catch ex As Exception
            ' Any exception in this handler, including one thrown by a MenuClick or
            ' TopAreaImageClick subscriber, is shown in a modal message box and not rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Fehler")
        End Try

    End Sub

    ''' <summary>
    ''' Runs for every mouse movement. The CurrentMenuIndex setter repaints on every assignment,
    ''' even when the value is unchanged, so moving inside one entry still repaints the whole
    ''' control each time. CurrentMenuMouseDown is never touched here: a press dragged onto another
    ''' entry stays set until MouseUp or the next MouseDown.
    ''' </summary>
    Private Sub CustomStartMenu_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        Try
            Dim MenuFound As Boolean = False
            Dim Location As Point = New Point(e.X, e.Y)

            ' Over the top image only the cursor changes. The current-menu fields keep whatever
            ' the last menu hit left in them.
            If TopAreaImageRect.Contains(Location) Then
                If UseTopAreaImageClickEvent Then
                    Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
                Else
                    Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                End If
            Else

                If MenuRectangles.Length > 0 Then

                    Dim I As Integer
                    For I = 0 To MenuRectangles.Length - 1
                        If MenuRectangles(I).Contains(Location) Then
                            ' A rectangle with no matching text slot counts as a miss. MenuFound
                            ' stays False and the state is cleared below, so that rectangle can
                            ' never be hovered, pressed or clicked.
                            If MenuRectanglesText.Length - 1 >= I Then
                                CurrentMenuText = MenuRectanglesText(I)
                                CurrentMenuIndex = I
                                CurrentMenuRectangle = MenuRectangles(I)
                                MenuFound = True
                            End If
                            Exit For
                        End If
                    Next

                End If

                If Not MenuFound Then
                    CurrentMenuText = String.Empty
                    CurrentMenuIndex = -1
                    CurrentMenuRectangle = Nothing
                End If

            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Fehler")
        End Try

    End Sub

    ''' <summary>
    ''' Only repaints. CurrentMenuIndex and the other current-menu fields keep their last values.
    ''' </summary>
    Private Sub CustomStartMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave

        Me.Refresh()

    End Sub


    ''' <summary>
    ''' This only sets state for the later MouseUp and the next repaint; MenuClick itself is raised
    ''' on release.
    ''' </summary>
    Private Sub CustomStartMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        Try
            Dim MenuFound As Boolean = False
            Dim Location As Point = New Point(e.X, e.Y)

            If TopAreaImageRect.Contains(Location) Then
                If UseTopAreaImageClickEvent Then
                    Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
                Else
                    Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                End If
            Else

                If MenuRectangles.Length > 0 Then

                    Dim I As Integer
                    For I = 0 To MenuRectangles.Length - 1
                        If MenuRectangles(I).Contains(Location) Then
                            If MenuRectanglesText.Length - 1 >= I Then
                                CurrentMenuText = MenuRectanglesText(I)
                                CurrentMenuIndex = I
                                ' Index and text are set even for the disabled entry; only the
                                ' pressed flag is withheld.
                                If DisabledMenuIndex = I Then
                                    CurrentMenuMouseDown = False
                                Else
                                    CurrentMenuMouseDown = True
                                End If
                                CurrentMenuRectangle = MenuRectangles(I)
                                MenuFound = True
                            End If

                            Exit For
                        End If
                    Next

                End If

                If Not MenuFound Then
                    CurrentMenuText = String.Empty
                    CurrentMenuIndex = -1
                    CurrentMenuMouseDown = False
                    CurrentMenuRectangle = Nothing
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Fehler")
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Set on Load rather than in the constructor, so any paint before the Load event is not
    ''' double-buffered. Buffering matters here because nearly every property change and every mouse
    ''' move calls Refresh.
    ''' </summary>
    Private Sub CustomStartMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.DoubleBuffered = True
    End Sub

    ''' <summary>
    ''' Repaints whenever the control is moved within its parent.
    ''' </summary>
    Private Sub CustomStartMenu_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        Me.Refresh()
    End Sub

    Private Sub CustomStartMenu_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        Refresh()
    End Sub

    ''' <summary>
    ''' Padding.Left sets the sidebar's X and is added to every entry's text X, so a change must
    ''' repaint.
    ''' </summary>
    Private Sub CustomStartMenu_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PaddingChanged
        Refresh()
    End Sub

End Class
