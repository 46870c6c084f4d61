' Stand-in for the DevExpress WinForms library, which no package registry serves. It holds only the
' members that this project's forms call, built on the standard Windows Forms controls, so that the
' ribbon, its pages, groups and items and the status bar are drawn and can be clicked.
Imports System.Collections.ObjectModel

Namespace Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum
End Namespace

Namespace LookAndFeel
    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Public Class UserLookAndFeel
        Public Property SkinName As String
        Public Property Style As LookAndFeelStyle
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace

''' <summary>A collection that tells its owner of each item added, so the owner can show it.</summary>
Public Class OwnedCollection(Of T)
    Inherits Collection(Of T)
    Private ReadOnly added As Action(Of T)

    Friend Sub New(ByVal added As Action(Of T))
        Me.added = added
    End Sub

    Public Sub AddRange(ByVal items() As T)
        For Each item As T In items
            Add(item)
        Next
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
        MyBase.InsertItem(index, item)
        If added IsNot Nothing Then added(item)
    End Sub
End Class

Friend Module UiThread
    ''' <summary>Runs a change to a control on the thread that owns it, as the forms set captions from their loading thread.</summary>
    Friend Sub OnUi(ByVal control As Control, ByVal change As MethodInvoker)
        If control.InvokeRequired Then control.BeginInvoke(change) Else change()
    End Sub
End Module
