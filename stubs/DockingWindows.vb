' Stand-in for the docking library Xceed.DockingWindows, which can't be had here. Each ToolWindow
' is a captioned pane docked at an edge of the owner form; clicking the caption switches it between
' Docked and AutoHide (collapsed to its caption). It has no licensing of its own.
Imports System.ComponentModel

Namespace Xceed.DockingWindows

    ''' <summary>
    ''' DockLayoutManager keeps the form given to Initialize, and its ToolWindows collection gives
    ''' each window that manager on insert, so a window must be added after Initialize and before
    ''' DockTo, which reads the owner through it. DockTo moves the pane and then the MDI area to the
    ''' lowest child index among the docked controls. Setting State hides the content and sizes the
    ''' pane to the caption height, or back to the last Width set, then raises StateChanged.
    ''' </summary>
    Public Class Licenser
        Public Shared LicenseKey As String
    End Class

    Public Enum DockTargetHost
        OwnerForm
    End Enum

    Public Enum DockPosition
        Left
        Bottom
    End Enum

    Public Enum ToolWindowState
        Docked
        AutoHide
    End Enum

    Public Class DockLayoutManager
        Implements ISupportInitialize

        Public AllowHide As Boolean = True
        Public ReadOnly ToolWindows As New ToolWindowCollection(Me)
        Friend Owner As Form

        Public Sub Initialize(ByVal ownerForm As Form, ByVal dockHostParam As Object)
            Owner = ownerForm
        End Sub

        ''' <summary>The owner form's MDI area, where the panes dock around.</summary>
        Public ReadOnly Property DockHost() As Control
            Get
                For Each ctl As Control In Owner.Controls
                    If TypeOf ctl Is MdiClient Then Return ctl
                Next
                Return Owner
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    Public Class ToolWindowCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, ToolWindow)

        Private ReadOnly Manager As DockLayoutManager

        Friend Sub New(ByVal managerParam As DockLayoutManager)
            Manager = managerParam
        End Sub

        Protected Overrides Function GetKeyForItem(ByVal item As ToolWindow) As String
            Return item.Key
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ToolWindow)
            item.DockLayoutManager = Manager
            MyBase.InsertItem(index, item)
        End Sub

    End Class

    Public Class ToolWindow

        Public Event StateChanged As EventHandler
        Public ReadOnly Key As String
        Public DockLayoutManager As DockLayoutManager
        Private ReadOnly Pane As New Panel
        Private ReadOnly Caption As New Button
        Private ReadOnly Content As Control
        Private DockedSize As Integer = 150
        Private StateValue As ToolWindowState = ToolWindowState.Docked

        Public Sub New(ByVal contentParam As Control, ByVal keyParam As String)
            Content = contentParam
            Key = keyParam
            Content.Dock = DockStyle.Fill
            Caption.Dock = DockStyle.Top
            Caption.TextAlign = ContentAlignment.MiddleLeft
            Caption.Height = 22
            Pane.Controls.Add(Content)
            Pane.Controls.Add(Caption)
            AddHandler Caption.Click, Sub() State = IIf(State = ToolWindowState.Docked, ToolWindowState.AutoHide, ToolWindowState.Docked)
        End Sub

        Public Sub DockTo(ByVal target As DockTargetHost, ByVal position As DockPosition)
            Dim owner As Form = DockLayoutManager.Owner
            Pane.Dock = IIf(position = DockPosition.Left, DockStyle.Left, DockStyle.Bottom)
            Pane.Size = New Size(DockedSize, DockedSize)
            ' Panes dock inside the menus and toolbars and stay below the undocked controls (buttons);
            ' the MDI area fills what is left.
            Dim index As Integer = owner.Controls.Cast(Of Control).Where(Function(c) c.Dock <> DockStyle.None AndAlso Not TypeOf c Is MdiClient).Min(Function(c) owner.Controls.GetChildIndex(c))
            owner.Controls.Add(Pane)
            owner.Controls.SetChildIndex(Pane, index)
            owner.Controls.SetChildIndex(DockLayoutManager.DockHost, index)
        End Sub

        Public Property Text() As String
            Get
                Return Caption.Text
            End Get
            Set(ByVal value As String)
                Caption.Text = value
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return Pane.Width
            End Get
            Set(ByVal value As Integer)
                DockedSize = value
                If StateValue = ToolWindowState.Docked Then Pane.Width = value
            End Set
        End Property

        Public Property State() As ToolWindowState
            Get
                Return StateValue
            End Get
            Set(ByVal value As ToolWindowState)
                If value = StateValue Then Exit Property
                StateValue = value
                Content.Visible = (value = ToolWindowState.Docked)
                Dim size As Integer = IIf(value = ToolWindowState.Docked, DockedSize, Caption.Height)
                If Pane.Dock = DockStyle.Bottom Then Pane.Height = size Else Pane.Width = size
                RaiseEvent StateChanged(Me, EventArgs.Empty)
            End Set
        End Property

    End Class

End Namespace
