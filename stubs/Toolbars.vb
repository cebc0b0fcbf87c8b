' Stand-in for the third-party toolbars manager and its tools that the form uses: no registry
' serves them. It holds only the members that the form calls, built on Windows Forms.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinToolbars

    Public Enum DockedPosition
        Left
        Right
        Top
        Bottom
    End Enum

    Public Class BeforeToolDropdownEventArgs
        Inherits EventArgs
    End Class

    Public Class SharedProps
        Public Property Caption As String
    End Class

    Public MustInherit Class ToolBase
        Public ReadOnly Property Key As String
        Public ReadOnly Property SharedProps As New SharedProps

        Protected Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property SharedPropsInternal As SharedProps
            Get
                Return SharedProps
            End Get
        End Property
    End Class

    Public Class ButtonTool
        Inherits ToolBase

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub
    End Class

    Public Class PopupMenuTool
        Inherits ToolBase

        Public ReadOnly Property Tools As New List(Of ToolBase)

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub
    End Class

    Public Class UltraToolbarsDockArea
        Inherits Control

        Public Property DockedPosition As DockedPosition
        Public Property ToolbarsManager As UltraToolbarsManager
    End Class

    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Public Event BeforeToolDropdown(ByVal sender As Object, ByVal e As BeforeToolDropdownEventArgs)

        Public Property DesignerFlags As Integer
        Public Property DockWithinContainer As Control
        Public Property DockWithinContainerBaseType As Type
        Public Property ShowFullMenusDelay As Integer
        ' Tools(i) is the i-th tool added.
        Public ReadOnly Property Tools As New List(Of ToolBase)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' A right-click on the control opens the popup menu tool of that key. Its items show the
        ' captions of the manager's tools of the same keys, read after BeforeToolDropdown.
        Public Sub SetContextMenuUltra(ByVal control As Control, ByVal key As String)
            Dim menu As New ContextMenuStrip()
            AddHandler menu.Opening, Sub()
                                         RaiseEvent BeforeToolDropdown(Me, New BeforeToolDropdownEventArgs())
                                         menu.Items.Clear()
                                         For Each tool As ToolBase In CType(FindTool(key), PopupMenuTool).Tools
                                             menu.Items.Add(If(FindTool(tool.Key), tool).SharedProps.Caption)
                                         Next
                                     End Sub
            control.ContextMenuStrip = menu
        End Sub

        Private Function FindTool(ByVal key As String) As ToolBase
            Return Tools.Find(Function(tool) tool.Key = key)
        End Function
    End Class

End Namespace
