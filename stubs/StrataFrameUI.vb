' Stand-in for the MicroFour.StrataFrame UI controls, which no registry serves: each is the
' matching Windows Forms class with only the members that Form1.Designer.vb uses.

Namespace MicroFour.StrataFrame.UI
    Public Enum ThemedGroupBoxTitleType
        [Default]
    End Enum
End Namespace

Namespace MicroFour.StrataFrame.UI.Windows.Forms
    Public Enum ApplicationThemeName
        [Default]
    End Enum

    Public Enum ApplicationThemeSupport
        [Default]
    End Enum

    Public Class StandardForm
        Inherits Form
    End Class

    Public Class Button
        Inherits System.Windows.Forms.Button
        Public Property ParentContainer As ContainerControl
    End Class

    Public Class Label
        Inherits System.Windows.Forms.Label
        Public Property ParentContainer As ContainerControl
        Public Property IgnoreManageReadOnlyState As Boolean
    End Class

    Public Class ThemedPanel
        Inherits Panel
        Public Property RenderAsSolidBackground As Boolean
    End Class

    ''' <summary>A group box that shows its Title as its caption.</summary>
    Public Class ThemedGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Property ParentContainer As ContainerControl
        Public Property FillBody As Boolean
        Public Property ThemeSupport As ApplicationThemeSupport
        Public Property TitleStyle As ThemedGroupBoxTitleType
        Public Property TransparentBackground As Boolean

        Public Property Title As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A header that paints its image, its title and, below the title, its detail text.</summary>
    Public Class GradientFormHeader
        Inherits Panel

        Public Property ParentContainer As ContainerControl
        Public Property PropertyToLocalize As String
        Public Property HeaderImage As Image
        Public Property Title As String
        Public Property DetailText As String

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim left As Integer = 8
            If HeaderImage IsNot Nothing Then
                e.Graphics.DrawImage(HeaderImage, left, (Height - HeaderImage.Height) \ 2)
                left += HeaderImage.Width + 8
            End If
            Using titleFont As New Font(Font.FontFamily, 12, FontStyle.Bold)
                e.Graphics.DrawString(Title, titleFont, Brushes.Black, left, 8)
            End Using
            e.Graphics.DrawString(DetailText, Font, Brushes.Black, left, 34)
        End Sub
    End Class

    ''' <summary>The application's theme; it adds itself to the container that it is given.</summary>
    Public Class DefaultApplicationTheme
        Inherits Component

        Public Property SynchronizingObject As ISynchronizeInvoke
        Public Property Theme As ApplicationThemeName

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace
