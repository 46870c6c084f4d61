' Stand-in for DevExpress's editors and tab control: the standard Windows Forms controls they resemble.
Namespace XtraEditors.Controls
    Public Enum BorderStyles
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
        [Default]
    End Enum
End Namespace

Namespace XtraEditors.Repository
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Public Property AutoHeight As Boolean = True
        Public Property Name As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItem
        Private ReadOnly bar As ProgressBar

        ''' <summary>
        ''' Only MarqueeProgressBarControl can build this in the stub, and the speed lives in that
        ''' control's progress bar, whereas DevExpress's item has a public parameterless constructor
        ''' and keeps its own settings.
        ''' </summary>
        Friend Sub New(ByVal bar As ProgressBar)
            Me.bar = bar
        End Sub

        Public Property MarqueeAnimationSpeed As Integer
            Get
                Return bar.MarqueeAnimationSpeed
            End Get
            Set(ByVal value As Integer)
                bar.MarqueeAnimationSpeed = value
            End Set
        End Property
    End Class
End Namespace

Namespace XtraEditors
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public Shadows Property BorderStyle As Global.DevExpress.XtraEditors.Controls.BorderStyles

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
    End Class

    Public Class MarqueeProgressBarControl
        Inherits ProgressBar
        Public Property EditValue As Object
        Public ReadOnly Property Properties As Repository.RepositoryItemMarqueeProgressBar

        Public Sub New()
            Style = ProgressBarStyle.Marquee
            Properties = New Repository.RepositoryItemMarqueeProgressBar(Me)
        End Sub
    End Class
End Namespace

Namespace XtraTab
    Public Class XtraTabPage
        Inherits TabPage
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return CType(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
