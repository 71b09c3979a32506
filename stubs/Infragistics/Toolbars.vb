' Stand-in for Infragistics.Win.UltraWinToolbars (can't be had here): the ribbon/tool model that the
' main window's designer code builds, shown on the DockWithinContainer form as a Windows Forms MenuStrip:
' each ribbon tab is a top-level menu, its groups are separated sections of that menu, each tool is an
' item with its shared caption and ImageList image; clicking an item raises ToolClick with the tool's Key.
Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinToolbars

    Public Enum DockedPosition
        Top = 0
        Bottom
        Left
        Right
    End Enum
    Public Enum FileMenuStyle
        [Default] = 0
        None
        ApplicationMenu
        ApplicationMenu2010
    End Enum
    Public Enum FormDisplayStyle
        [Default] = 0
        Standard
        RoundedFixed
        RoundedSizable
        StandardWithRibbon
    End Enum
    Public Enum MdiWindowListCommandDisplayStyle
        [Default] = 0
        Hide
        Show
    End Enum
    Public Enum RibbonToolSize
        [Default] = 0
        ImageOnly
        Normal
        Large
    End Enum
    Public Enum ToolDisplayStyle
        [Default] = 0
        ImageOnlyOnToolbars
        TextOnlyAlways
        TextOnlyInMenus
        ImageAndText
        ImageOnly
    End Enum
    Public Enum ToolbarStyle
        [Default] = 0
        Office2003
        Office2007
        Office2010
        Office2013
    End Enum

    Public Class ToolAppearances
        Public Property Appearance As Appearance
    End Class

    ''' <summary>Properties shared by every instance of a tool key.</summary>
    Public Class SharedProps
        Friend Tool As ToolBase
        Private _caption As String
        Private _visible As Boolean = True
        Private _enabled As Boolean = True
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : Tool.Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Tool.Changed()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Tool.Changed()
            End Set
        End Property
        Public ReadOnly Property AppearancesLarge As New ToolAppearances()
        Public ReadOnly Property AppearancesSmall As New ToolAppearances()
        Public Property CustomizerCaption As String
        Public Property DisplayStyle As ToolDisplayStyle
        Public Property Spring As Boolean
        Public Property ToolTipText As String
        Public Property Category As String
        ''' <summary>
        ''' Nothing reads this, so strip items get no shortcut keys, whereas Infragistics makes the
        ''' key combination invoke the tool.
        ''' </summary>
        Public Property Shortcut As Shortcut
        Public Property Width As Integer
        Public Property Tag As Object
    End Class

    ''' <summary>Properties of one placement of a tool (in a group or a menu).</summary>
    Public Class InstanceProps
        Public Property IsFirstInGroup As Boolean
        Public Property MinimumSizeOnRibbon As RibbonToolSize
        Public Property PreferredSizeOnRibbon As RibbonToolSize
        Public Property RecentlyUsed As Boolean
        ''' <summary>
        ''' Ignored: Refresh takes the caption and visibility from the root tool's shared properties
        ''' only, while in Infragistics an instance caption or visibility overrides the shared one
        ''' for that placement.
        ''' </summary>
        Public Property Caption As String
        Public Property Visible As DefaultableBoolean
    End Class

    Public MustInherit Class ToolBase
        Friend Manager As UltraToolbarsManager
        Private ReadOnly _shared As SharedProps
        Public Sub New(key As String)
            Me.Key = key
            _shared = New SharedProps With {.Tool = Me}
        End Sub
        Public ReadOnly Property Key As String
        ''' <summary>The shared properties: those of the root tool with this key once the tool is placed.</summary>
        Public ReadOnly Property SharedProps As SharedProps
            Get
                Dim root As ToolBase = RootTool
                Return If(root Is Nothing OrElse root Is Me, _shared, root._shared)
            End Get
        End Property
        Public ReadOnly Property SharedPropsInternal As SharedProps
            Get
                Return _shared
            End Get
        End Property
        Public ReadOnly Property InstanceProps As New InstanceProps()
        Public Property Tag As Object
        Friend Function RootTool() As ToolBase
            If Manager Is Nothing OrElse Not Manager.Tools.Exists(Key) Then Return Nothing
            Return Manager.Tools(Key)
        End Function
        Friend Sub Changed()
            Manager?.UpdateItems(Key)
        End Sub
    End Class

    Public Class ButtonTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
    End Class
    Public Class LabelTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
    End Class
    Public Class StateButtonTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        Public Sub New(key As String, optionSetKey As String)
            MyBase.New(key)
            Me.OptionSetKey = optionSetKey
        End Sub
        ''' <summary>
        ''' Only stored: checking one state button leaves other state buttons unchanged, whereas
        ''' Infragistics unchecks the other tools of the same option set.
        ''' </summary>
        Public Property OptionSetKey As String
        ''' <summary>
        ''' A plain property, unlike the SharedProps setters that call Changed. Setting it from code
        ''' after the strip is built leaves the menu item's check mark as it was, while an
        ''' Infragistics tool shows the new state.
        ''' </summary>
        Public Property Checked As Boolean
    End Class
    Public Class ComboBoxTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        ''' <summary>
        ''' None of these reach the ToolStripComboBox that MakeItem creates, so it shows no items or
        ''' text, whereas in Infragistics the value list fills the combo's drop-down.
        ''' </summary>
        Public Property ValueList As ValueList
        Public Property Text As String
        Public Property Value As Object
    End Class
    Public Class ControlContainerTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        ''' <summary>
        ''' Not hosted: MakeItem shows the tool as a ToolStripLabel, while in Infragistics the
        ''' control itself appears in the toolbar.
        ''' </summary>
        Public Property Control As Control
    End Class
    Public Class MdiWindowListTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        Public Property DisplayArrangeIconsCommand As MdiWindowListCommandDisplayStyle
        Public Property DisplayCascadeCommand As MdiWindowListCommandDisplayStyle
        Public Property DisplayCloseWindowsCommand As MdiWindowListCommandDisplayStyle
        Public Property DisplayMinimizeCommand As MdiWindowListCommandDisplayStyle
        Public Property DisplayTileHorizontalCommand As MdiWindowListCommandDisplayStyle
        Public Property DisplayTileVerticalCommand As MdiWindowListCommandDisplayStyle
    End Class
    Public Class PopupMenuTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
            Tools = New ToolsCollection()
        End Sub
        ''' <summary>The menu's own tool instances (those of the root tool once placed).</summary>
        Public ReadOnly Property Tools As ToolsCollection
    End Class

    Public Class ToolsCollection
        Implements IEnumerable
        Friend ReadOnly List As New List(Of ToolBase)
        Public Overridable Sub AddRange(tools As ToolBase())
            List.AddRange(tools)
        End Sub
        Public Overridable Function Add(tool As ToolBase) As ToolBase
            List.Add(tool)
            Return tool
        End Function
        ''' <summary>
        ''' Adds a new ButtonTool that carries only the key. Because MakeItem looks up the root tool
        ''' with the same key, it still shows as that root tool when one exists. Infragistics
        ''' instead adds an instance of the existing root tool, so the instance has the root's type
        ''' from the start.
        ''' </summary>
        Public Function AddTool(key As String) As ToolBase
            Dim t As New ButtonTool(key)
            Return Add(t)
        End Function
        Default Public ReadOnly Property Item(key As Object) As ToolBase
            Get
                If TypeOf key Is String Then
                    For Each t As ToolBase In List
                        If t.Key = CStr(key) Then Return t
                    Next
                    Throw New ArgumentException("Key not found: " & CStr(key), "key")
                End If
                Return List(CInt(key))
            End Get
        End Property
        Public Function Exists(key As String) As Boolean
            Return List.Any(Function(t) t.Key = key)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Sub Clear()
            List.Clear()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class RootToolsCollection
        Inherits ToolsCollection
        Friend Manager As UltraToolbarsManager
        Public Overrides Sub AddRange(tools As ToolBase())
            For Each t As ToolBase In tools
                Add(t)
            Next
        End Sub
        Public Overrides Function Add(tool As ToolBase) As ToolBase
            tool.Manager = Manager
            List.Add(tool)
            Return tool
        End Function
    End Class

    Public Class RibbonGroup
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As String
        Public Property Caption As String
        Public ReadOnly Property Tools As New ToolsCollection()
        Public Property Visible As Boolean = True
    End Class
    Public Class RibbonGroupCollection
        Implements IEnumerable
        Friend ReadOnly List As New List(Of RibbonGroup)
        Public Sub AddRange(groups As RibbonGroup())
            List.AddRange(groups)
        End Sub
        Public Function Add(key As String) As RibbonGroup
            Dim g As New RibbonGroup(key)
            List.Add(g)
            Return g
        End Function
        Default Public ReadOnly Property Item(index As Object) As RibbonGroup
            Get
                If TypeOf index Is String Then Return List.First(Function(g) g.Key = CStr(index))
                Return List(CInt(index))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class
    Public Class RibbonTab
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As String
        Public Property Caption As String
        Public ReadOnly Property Groups As New RibbonGroupCollection()
        Public Property Visible As Boolean = True
    End Class
    Public Class RibbonTabCollection
        Implements IEnumerable
        Friend ReadOnly List As New List(Of RibbonTab)
        Public Sub AddRange(tabs As RibbonTab())
            List.AddRange(tabs)
        End Sub
        Default Public ReadOnly Property Item(index As Object) As RibbonTab
            Get
                If TypeOf index Is String Then Return List.First(Function(t) t.Key = CStr(index))
                Return List(CInt(index))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class ApplicationMenuArea
        Public ReadOnly Property NonInheritedTools As New ToolsCollection()
        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return NonInheritedTools
            End Get
        End Property
    End Class
    Public Class ApplicationMenu
        Public ReadOnly Property ToolAreaLeft As New ApplicationMenuArea()
        Public ReadOnly Property ToolAreaRight As New ApplicationMenuArea()
    End Class
    Public Class TabItemToolbar
        Public ReadOnly Property NonInheritedTools As New ToolsCollection()
        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return NonInheritedTools
            End Get
        End Property
    End Class
    Public Class Ribbon
        Public ReadOnly Property NonInheritedRibbonTabs As New RibbonTabCollection()
        Public ReadOnly Property Tabs As RibbonTabCollection
            Get
                Return NonInheritedRibbonTabs
            End Get
        End Property
        Public ReadOnly Property ApplicationMenu As New ApplicationMenu()
        Public ReadOnly Property TabItemToolbar As New TabItemToolbar()
        ''' <summary>
        ''' Build reads neither this toolbar nor ApplicationMenu.ToolAreaRight, so their tools never
        ''' appear, whereas Infragistics shows both.
        ''' </summary>
        Public ReadOnly Property QuickAccessToolbar As New TabItemToolbar()
        ''' <summary>
        ''' Build does not read this: visible tabs become menus even when it is False, while in
        ''' Infragistics a hidden ribbon shows no tabs.
        ''' </summary>
        Public Property Visible As Boolean
        Public Property FileMenuButtonCaption As String
        Public Property FileMenuButtonCaptionVisible As Boolean
        Public Property FileMenuStyle As FileMenuStyle
        Public Property Caption As String
        Public Property SelectedTab As RibbonTab
    End Class

    Public Class ToolEventArgs
        Inherits EventArgs
        Public Sub New(tool As ToolBase)
            Me.Tool = tool
        End Sub
        Public ReadOnly Property Tool As ToolBase
    End Class
    Public Class ToolClickEventArgs
        Inherits ToolEventArgs
        Public Sub New(tool As ToolBase, listToolItem As Object)
            MyBase.New(tool)
            Me.ListToolItem = listToolItem
        End Sub
        Public ReadOnly Property ListToolItem As Object
    End Class

    ''' <summary>The form edge area the toolbars dock in; the top one holds the menu strip.</summary>
    Public Class UltraToolbarsDockArea
        Inherits Control
        Private _pos As DockedPosition
        Private _mgr As UltraToolbarsManager
        Public Property DockedPosition As DockedPosition
            Get
                Return _pos
            End Get
            Set(value As DockedPosition)
                _pos = value
                Dock = CType({DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}(CInt(value)), DockStyle)
            End Set
        End Property
        Public Property ToolbarsManager As UltraToolbarsManager
            Get
                Return _mgr
            End Get
            Set(value As UltraToolbarsManager)
                _mgr = value
                If value IsNot Nothing Then value.DockAreas.Add(Me)
            End Set
        End Property
        Public Property InitialResizeAreaExtent As Integer
    End Class

    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Public Event ToolClick As ToolClickEventHandler
        Public Delegate Sub ToolClickEventHandler(sender As Object, e As ToolClickEventArgs)

        Friend ReadOnly DockAreas As New List(Of UltraToolbarsDockArea)
        Private ReadOnly _items As New Dictionary(Of String, List(Of ToolStripItem))
        Private _strip As MenuStrip
        Private _initializing As Boolean
        Private _container As ContainerControl

        Public Sub New()
            Tools = New RootToolsCollection With {.Manager = Me}
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Tools As RootToolsCollection
        Public ReadOnly Property Ribbon As New Ribbon()
        Public Property ImageListSmall As ImageList
        Public Property ImageListLarge As ImageList
        Public Property AlwaysShowMenusExpanded As DefaultableBoolean
        Public Property DockWithinContainerBaseType As Type
        Public Property FormDisplayStyle As FormDisplayStyle
        Public Property Office2007UICompatibility As Boolean
        Public Property SettingsKey As String
        Public Property ShowFullMenusDelay As Integer
        Public Property Style As ToolbarStyle
        Public Property ShowQuickCustomizeButton As Boolean
        Public Property MenuAnimationStyle As Object
        Public Property UseAppStyling As Boolean = True
        Public Property DockWithinContainer As ContainerControl
            Get
                Return _container
            End Get
            Set(value As ContainerControl)
                _container = value
                If Not _initializing Then Build()
            End Set
        End Property
        ''' <summary>The strip showing the tools (Nothing until the manager is docked in a form).</summary>
        Public ReadOnly Property MenuStrip As MenuStrip
            Get
                Return _strip
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Build()
        End Sub

        ''' <summary>Raises ToolClick for the tool with this key, as a click on it does.</summary>
        Public Sub PerformToolClick(key As String)
            Dim t As ToolBase = If(Tools.Exists(key), Tools(key), Nothing)
            If t IsNot Nothing Then RaiseEvent ToolClick(Me, New ToolClickEventArgs(t, Nothing))
        End Sub

        Private Function RootOf(t As ToolBase) As ToolBase
            If Tools.Exists(t.Key) Then Return Tools(t.Key)
            Return t
        End Function

        Private Sub Build()
            If _container Is Nothing Then Return
            If _strip IsNot Nothing Then
                _strip.Parent?.Controls.Remove(_strip)
                _strip.Dispose()
            End If
            _items.Clear()
            _strip = New MenuStrip With {.Dock = DockStyle.Top, .ImageList = ImageListSmall, .Name = "ToolbarsMenuStrip"}
            _strip.SuspendLayout()
            If Ribbon.FileMenuStyle <> FileMenuStyle.None AndAlso Ribbon.ApplicationMenu.ToolAreaLeft.NonInheritedTools.Count > 0 Then
                Dim appMenu As New ToolStripMenuItem(If(String.IsNullOrEmpty(Ribbon.FileMenuButtonCaption), "Archivo", Ribbon.FileMenuButtonCaption))
                AddTools(appMenu.DropDownItems, Ribbon.ApplicationMenu.ToolAreaLeft.NonInheritedTools)
                _strip.Items.Add(appMenu)
            End If
            For Each tab As RibbonTab In Ribbon.NonInheritedRibbonTabs
                If Not tab.Visible Then Continue For
                Dim mi As New ToolStripMenuItem(If(tab.Caption, tab.Key))
                Dim showGroupCaptions As Boolean = tab.Groups.Count > 1
                For Each grp As RibbonGroup In tab.Groups
                    If Not grp.Visible Then Continue For
                    If mi.DropDownItems.Count > 0 Then mi.DropDownItems.Add(New ToolStripSeparator())
                    If showGroupCaptions AndAlso Not String.IsNullOrEmpty(grp.Caption) Then
                        Dim hdr As New ToolStripMenuItem(grp.Caption) With {.Enabled = False}
                        hdr.Font = New Font(hdr.Font, FontStyle.Bold)
                        mi.DropDownItems.Add(hdr)
                    End If
                    AddTools(mi.DropDownItems, grp.Tools)
                Next
                _strip.Items.Add(mi)
            Next
            Dim extra As New List(Of ToolStripItem)
            Dim tmp As New ToolStripMenuItem()
            AddTools(tmp.DropDownItems, Ribbon.TabItemToolbar.NonInheritedTools)
            While tmp.DropDownItems.Count > 0
                Dim it As ToolStripItem = tmp.DropDownItems(0)
                tmp.DropDownItems.RemoveAt(0)
                If TypeOf it Is ToolStripSeparator Then Continue While
                it.Alignment = ToolStripItemAlignment.Right
                extra.Insert(0, it)
            End While
            _strip.Items.AddRange(extra.ToArray())
            _strip.ResumeLayout()
            ' The top dock area holds the strip; the other areas take no room.
            Dim top As UltraToolbarsDockArea = Nothing
            For Each a As UltraToolbarsDockArea In DockAreas
                If a.DockedPosition = DockedPosition.Top Then
                    top = a
                ElseIf a.DockedPosition = DockedPosition.Left OrElse a.DockedPosition = DockedPosition.Right Then
                    a.Width = 0
                Else
                    a.Height = 0
                End If
            Next
            If top IsNot Nothing Then
                top.Controls.Add(_strip)
                top.Height = _strip.PreferredSize.Height
                AddHandler _strip.SizeChanged, Sub(s, e) top.Height = _strip.Height
            Else
                _container.Controls.Add(_strip)
            End If
            Dim f As Form = TryCast(_container, Form)
            If f IsNot Nothing Then f.MainMenuStrip = _strip
        End Sub

        Private Sub AddTools(items As ToolStripItemCollection, tools As ToolsCollection)
            For Each inst As ToolBase In tools
                Dim it As ToolStripItem = MakeItem(inst)
                If it Is Nothing Then Continue For
                If inst.InstanceProps.IsFirstInGroup AndAlso items.Count > 0 AndAlso Not TypeOf items(items.Count - 1) Is ToolStripSeparator Then items.Add(New ToolStripSeparator())
                items.Add(it)
            Next
        End Sub

        Private Function MakeItem(inst As ToolBase) As ToolStripItem
            Dim root As ToolBase = RootOf(inst)
            Dim it As ToolStripItem
            If TypeOf root Is PopupMenuTool Then
                Dim mi As New ToolStripMenuItem()
                Dim sub_ As ToolsCollection = DirectCast(root, PopupMenuTool).Tools
                If sub_.Count = 0 AndAlso TypeOf inst Is PopupMenuTool Then sub_ = DirectCast(inst, PopupMenuTool).Tools
                AddTools(mi.DropDownItems, sub_)
                it = mi
            ElseIf TypeOf root Is MdiWindowListTool Then
                Dim mi As New ToolStripMenuItem()
                If _strip IsNot Nothing Then _strip.MdiWindowListItem = mi
                it = mi
            ElseIf TypeOf root Is LabelTool OrElse TypeOf root Is ControlContainerTool Then
                it = New ToolStripLabel()
            ElseIf TypeOf root Is ComboBoxTool Then
                it = New ToolStripComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
            Else
                Dim mi As New ToolStripMenuItem()
                If TypeOf root Is StateButtonTool Then
                    mi.CheckOnClick = True
                    mi.Checked = DirectCast(root, StateButtonTool).Checked
                End If
                AddHandler mi.Click, Sub(s, e) OnItemClick(root, mi)
                it = mi
            End If
            it.Tag = root
            If Not _items.ContainsKey(root.Key) Then _items(root.Key) = New List(Of ToolStripItem)
            _items(root.Key).Add(it)
            Refresh(it, root)
            Return it
        End Function

        Private Sub OnItemClick(root As ToolBase, mi As ToolStripMenuItem)
            Dim sb As StateButtonTool = TryCast(root, StateButtonTool)
            If sb IsNot Nothing Then sb.Checked = mi.Checked
            RaiseEvent ToolClick(Me, New ToolClickEventArgs(root, Nothing))
        End Sub

        Private Sub Refresh(it As ToolStripItem, root As ToolBase)
            Dim sp As SharedProps = root.SharedPropsInternal
            Dim text As String = If(sp.Caption, root.Key)
            If TypeOf root Is ControlContainerTool AndAlso text = root.Key Then text = ""
            it.Text = text.Replace(vbCrLf, " ").Replace(vbLf, " ")
            it.Visible = sp.Visible
            it.Enabled = sp.Enabled
            it.ToolTipText = sp.ToolTipText
            If TypeOf it Is ToolStripMenuItem OrElse TypeOf it Is ToolStripLabel Then
                Dim img As Image = Nothing
                If sp.AppearancesSmall.Appearance IsNot Nothing Then img = sp.AppearancesSmall.Appearance.GetImage(ImageListSmall)
                If img Is Nothing AndAlso sp.AppearancesLarge.Appearance IsNot Nothing Then img = sp.AppearancesLarge.Appearance.GetImage(If(ImageListLarge, ImageListSmall))
                If sp.DisplayStyle = ToolDisplayStyle.TextOnlyAlways OrElse sp.DisplayStyle = ToolDisplayStyle.TextOnlyInMenus Then img = Nothing
                If img IsNot Nothing Then it.Image = img
            End If
        End Sub

        ''' <summary>Shows a changed caption/visibility/enabled state on the strip items of a key.</summary>
        Friend Sub UpdateItems(key As String)
            Dim l As List(Of ToolStripItem) = Nothing
            If key Is Nothing OrElse Not _items.TryGetValue(key, l) Then Return
            For Each it As ToolStripItem In l
                Refresh(it, DirectCast(it.Tag, ToolBase))
            Next
        End Sub
    End Class
End Namespace
