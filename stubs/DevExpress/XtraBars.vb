' Stand-in for DevExpress's bars and ribbon, drawn with standard Windows Forms controls: page headers
' as buttons, groups as group boxes, items as buttons or a caption with an edit box.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace XtraBars
    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem

        ''' <summary>
        ''' The link argument is dropped, and this stub has no Link property, unlike DevExpress,
        ''' whose click arguments also carry the link that was clicked.
        ''' </summary>
        Public Sub New(ByVal item As BarItem, ByVal link As Object)
            Me.Item = item
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public MustInherit Class BarItem
        Inherits Component
        Private captionText As String = ""
        Private isEnabled As Boolean = True
        Private itemView As Control
        Public Property Id As Integer
        Public Property Name As String
        Public Property Tag As Object
        Public Property Glyph As Image
        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return captionText
            End Get
            Set(ByVal value As String)
                captionText = value
                If itemView IsNot Nothing Then OnUi(itemView, AddressOf ShowCaption)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return isEnabled
            End Get
            Set(ByVal value As Boolean)
                isEnabled = value
                If itemView IsNot Nothing Then OnUi(itemView, Sub() itemView.Enabled = value)
            End Set
        End Property

        ''' <summary>The control that shows this item, made when a link first shows it.</summary>
        Friend ReadOnly Property View As Control
            Get
                If itemView Is Nothing Then
                    itemView = CreateView()
                    itemView.Enabled = isEnabled
                    ShowCaption()
                End If
                Return itemView
            End Get
        End Property

        Protected MustOverride Function CreateView() As Control
        Protected MustOverride Sub ShowCaption()

        Protected Sub OnItemClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, Nothing))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
        Private button As Button

        Protected Overrides Function CreateView() As Control
            ' Glyph is read only here, when the button is first made, so setting it afterwards
            ' changes nothing in this stub, unlike DevExpress, which redraws the item.
            button = New Button With {.AutoSize = True, .Image = Glyph, .TextImageRelation = TextImageRelation.ImageAboveText, .FlatStyle = FlatStyle.Flat}
            AddHandler button.Click, AddressOf OnItemClick
            Return button
        End Function

        Protected Overrides Sub ShowCaption()
            button.Text = Caption
        End Sub
    End Class

    Public Class BarEditItem
        Inherits BarItem
        Private captionLabel As Label
        Private editBox As TextBox
        Private value As Object
        ''' <summary>
        ''' Edit is stored but never read, so every edit item shows a plain TextBox, whereas
        ''' DevExpress draws the kind of editor the repository item describes, such as a check box
        ''' or a hyperlink.
        ''' </summary>
        Public Property Edit As RepositoryItem
        Public Property Width As Integer
        ''' <summary>
        ''' Alignment is ignored here, so items stay in the order they were added on the status bar,
        ''' unlike DevExpress, which can place a Right-aligned item at the far end.
        ''' </summary>
        Public Property Alignment As BarItemLinkAlignment

        Public Property EditValue As Object
            Get
                Return value
            End Get
            Set(ByVal newValue As Object)
                value = newValue
                If editBox IsNot Nothing Then OnUi(editBox, Sub() editBox.Text = CStr(newValue))
            End Set
        End Property

        Protected Overrides Function CreateView() As Control
            Dim panel As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Margin = Padding.Empty}
            captionLabel = New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
            editBox = New TextBox With {.Width = If(Width > 0, Width, 100), .Text = CStr(value)}
            AddHandler editBox.TextChanged, Sub() value = editBox.Text
            AddHandler captionLabel.Click, AddressOf OnItemClick
            AddHandler editBox.Click, AddressOf OnItemClick
            panel.Controls.Add(captionLabel)
            panel.Controls.Add(editBox)
            Return panel
        End Function

        Protected Overrides Sub ShowCaption()
            captionLabel.Text = Caption
        End Sub
    End Class

    Public Class BarAndDockingController
        Inherits Component
        Implements ISupportInitialize
        Public Property PaintStyleName As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DefaultBarAndDockingController
        Inherits Component
        Public ReadOnly Property Controller As New BarAndDockingController

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace

Namespace XtraBars.Ribbon
    Public Enum RibbonControlStyle
        [Default]
        Office2007
        Office2010
    End Enum

    Public Class RibbonForm
        Inherits Form
        ''' <summary>
        ''' Ribbon is only stored in this stub, whereas DevExpress's RibbonForm uses it to draw the
        ''' ribbon within its own title bar.
        ''' </summary>
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
        Public Property AllowFormGlass As DefaultBoolean
    End Class

    Public Class ApplicationMenu
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String
        Public Property Ribbon As RibbonControl
        Public Property BottomPaneControlContainer As Control
        Public Property RightPaneControlContainer As Control

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RibbonPageGroup
        Inherits Component
        Private ReadOnly box As New GroupBox With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        Private ReadOnly links As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Location = New Point(3, 18)}
        Private isVisible As Boolean = True
        Private groupText As String = ""
        Friend Page As RibbonPage
        Public Property Name As String
        Public ReadOnly Property ItemLinks As OwnedCollection(Of BarItem)

        Public Sub New()
            box.Controls.Add(links)
            ItemLinks = New OwnedCollection(Of BarItem)(Sub(item) links.Controls.Add(item.View))
        End Sub

        Public Property Text As String
            Get
                Return groupText
            End Get
            Set(ByVal value As String)
                groupText = value
                OnUi(box, Sub() box.Text = value)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return isVisible
            End Get
            Set(ByVal value As Boolean)
                isVisible = value
                If Page IsNot Nothing Then Page.ShowChange()
            End Set
        End Property

        Friend ReadOnly Property View As Control
            Get
                Return box
            End Get
        End Property
    End Class

    Public Class RibbonPage
        Inherits Component
        Private pageText As String = ""
        Friend Ribbon As RibbonControl
        Public Property Name As String
        Public ReadOnly Property Groups As OwnedCollection(Of RibbonPageGroup)

        Public Sub New()
            Groups = New OwnedCollection(Of RibbonPageGroup)(Sub(group)
                                                                 group.Page = Me
                                                                 ShowChange()
                                                             End Sub)
        End Sub

        Public Property Text As String
            Get
                Return pageText
            End Get
            Set(ByVal value As String)
                pageText = value
                ShowChange()
            End Set
        End Property

        Friend Sub ShowChange()
            If Ribbon IsNot Nothing Then Ribbon.ShowPages()
        End Sub
    End Class

    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean = True
        ''' <summary>
        ''' The Nothing callback means links added here are never shown in this stub, unlike
        ''' DevExpress, which draws them on the quick access toolbar.
        ''' </summary>
        Public ReadOnly Property ItemLinks As New OwnedCollection(Of BarItem)(Nothing)
    End Class

    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly headers As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30}
        Private ReadOnly groups As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
        Private selected As RibbonPage
        Public ReadOnly Property Pages As OwnedCollection(Of RibbonPage)
        Public ReadOnly Property Items As New OwnedCollection(Of BarItem)(Nothing)
        Public ReadOnly Property RepositoryItems As New OwnedCollection(Of RepositoryItem)(Nothing)
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public Property StatusBar As RibbonStatusBar
        ''' <summary>
        ''' The application menu is only stored and nothing opens it in this stub, unlike
        ''' DevExpress, where the application button drops it down.
        ''' </summary>
        Public Property ApplicationButtonDropDownControl As ApplicationMenu
        Public Property ApplicationButtonText As String
        Public Property ApplicationIcon As Bitmap
        Public Property AllowMinimizeRibbon As Boolean
        Public Property MaxItemId As Integer
        Public Property RibbonStyle As RibbonControlStyle
        Public Property ShowExpandCollapseButton As DefaultBoolean
        Public Property ShowToolbarCustomizeItem As Boolean

        Public Sub New()
            Dock = DockStyle.Top
            Controls.Add(groups)
            Controls.Add(headers)
            Pages = New OwnedCollection(Of RibbonPage)(Sub(page)
                                                           page.Ribbon = Me
                                                           If selected Is Nothing Then selected = page
                                                           ShowPages()
                                                       End Sub)
        End Sub

        Public Property SelectedPage As RibbonPage
            Get
                Return selected
            End Get
            Set(ByVal value As RibbonPage)
                selected = value
                ShowPages()
            End Set
        End Property

        ''' <summary>Draws a header for each page, and the groups of the selected page.</summary>
        Friend Sub ShowPages()
            OnUi(Me, Sub()
                         headers.Controls.Clear()
                         For Each page As RibbonPage In Pages
                             Dim header As New Button With {.Text = page.Text, .AutoSize = True, .FlatStyle = FlatStyle.Flat}
                             If page Is selected Then header.BackColor = SystemColors.Window
                             Dim target As RibbonPage = page
                             AddHandler header.Click, Sub()
                                                          SelectedPage = target
                                                          OnClick(EventArgs.Empty)
                                                      End Sub
                             headers.Controls.Add(header)
                         Next
                         groups.Controls.Clear()
                         If selected IsNot Nothing Then
                             For Each group As RibbonPageGroup In selected.Groups
                                 If group.Visible Then groups.Controls.Add(group.View)
                             Next
                         End If
                     End Sub)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RibbonStatusBar
        Inherits Control
        Private ReadOnly links As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Public Property Ribbon As RibbonControl
        Public ReadOnly Property ItemLinks As OwnedCollection(Of BarItem)

        Public Sub New()
            Dock = DockStyle.Bottom
            Controls.Add(links)
            ItemLinks = New OwnedCollection(Of BarItem)(Sub(item) links.Controls.Add(item.View))
        End Sub
    End Class
End Namespace
