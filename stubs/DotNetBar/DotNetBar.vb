' Stand-in for DevComponents DotNetBar (ribbon, explorer bar, buttons, style manager): plain
' WinForms controls with the members that the forms call. The ribbon shows its tabs and panels,
' a ButtonItem is a menu entry that raises Click, a ButtonX a button whose sub-items drop down.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar
    Public Enum eStyle : Office2007Blue : Office2007Silver : Office2007Black : Office2007VistaGlass : Office2010Silver : Windows7Blue : Metro : End Enum
    Public Enum eButtonStyle : [Default] : TextOnlyAlways : ImageAndText : End Enum
    Public Enum eCornerType : Inherit : Square : Rounded : Diagonal : End Enum
    Public Enum eDotNetBarStyle : OfficeXP : Office2003 : VS2005 : Office2007 : StyleManagerControlled : Office2010 : Windows7 : Metro : End Enum
    Public Enum eHotTrackingStyle : [Default] : None : Color : Image : End Enum
    Public Enum eImagePosition : Left : Right : Top : Bottom : End Enum
    Public Enum eOrientation : Horizontal : Vertical : End Enum
    Public Enum eBorderType : None : SingleLine : DoubleLine : Raised : Sunken : End Enum
    Public Enum eStyleBorderType : None : Solid : Dash : Dot : DashDot : DashDotDot : [Double] : Etched : End Enum
    Public Enum eColorSchemePart : None : PanelBackground : PanelBackground2 : PanelBorder : PanelText : End Enum
    Public Enum eExplorerBarStockStyle : Blue : BlueSpecial : Silver : SilverSpecial : OliveGreen : OliveGreenSpecial : Custom : End Enum

    ' Look settings that the designers set; they only hold their values.
    Partial Public Class ElementStyle
        Public Property [Class] As String
        Public Property CornerType As eCornerType
        Public Property CornerTypeTopLeft As eCornerType
        Public Property CornerTypeTopRight As eCornerType
        Public Property CornerDiameter As Integer
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColor As Color
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderTopWidth As Integer
        Public Property TextColor As Color
    End Class

    Partial Public Class ColorEx
        Public Property Color As Color
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    Partial Public Class ItemStyle
        Public Property Alignment As StringAlignment
        Public Property BackColor1 As New ColorEx
        Public Property BackColor2 As New ColorEx
        Public Property Border As eBorderType
        Public Property BorderColor As New ColorEx
        Public Property ForeColor As New ColorEx
        Public Property GradientAngle As Integer
    End Class

    Partial Public Class RibbonSystemText
        Public Property MaximizeRibbonText As String
        Public Property MinimizeRibbonText As String
        Public Property QatAddItemText As String
        Public Property QatCustomizeMenuLabel As String
        Public Property QatCustomizeText As String
        Public Property QatDialogAddButton As String
        Public Property QatDialogCancelButton As String
        Public Property QatDialogCaption As String
        Public Property QatDialogCategoriesLabel As String
        Public Property QatDialogOkButton As String
        Public Property QatDialogPlacementCheckbox As String
        Public Property QatDialogRemoveButton As String
        Public Property QatPlaceAboveRibbonText As String
        Public Property QatPlaceBelowRibbonText As String
        Public Property QatRemoveItemText As String
    End Class

    ' The items of a ribbon, bar, button or group.
    Partial Public Class SubItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)
        Public Sub AddRange(items() As BaseItem)
            For Each i In items
                Add(i)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As BaseItem
            Get
                Return Me.FirstOrDefault(Function(i) i.Name = name)
            End Get
        End Property
    End Class

    Partial Public Class BaseItem
        Inherits Component
        Public Event Click As EventHandler
        Public Event VisibleChanged As EventHandler ' also when Text or Enabled change
        Private mVisible As Boolean = True
        Private mEnabled As Boolean = True
        Private mText As String = ""
        Public Property Name As String
        Public Property BeginGroup As Boolean
        Public Property GlobalItem As Boolean = True
        Public Property Cursor As Cursor
        Public Property Tag As Object
        Public Property Tooltip As String
        Public ReadOnly Property SubItems As New SubItemsCollection
        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = value
                RaiseEvent VisibleChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                RaiseEvent VisibleChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                RaiseEvent VisibleChanged(Me, EventArgs.Empty)
            End Set
        End Property
        ' Raises Click as the user's click does (only while the item is enabled).
        Public Sub RaiseClick()
            If mEnabled Then RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
        ' A menu entry for this item and its sub-items.
        Friend Function MenuItem() As ToolStripMenuItem
            ' Image, Icon and Checked of a ButtonItem never reach this menu entry, which carries
            ' only text, visibility and enabled state, whereas DotNetBar draws them with the item.
            Dim m As New ToolStripMenuItem(Text) With {.Name = Name, .Visible = Visible, .Enabled = Enabled}
            AddHandler m.Click, Sub() If SubItems.Count = 0 Then RaiseClick()
            AddHandler VisibleChanged, Sub()
                                           m.Text = Text
                                           m.Visible = Visible
                                           m.Enabled = Enabled
                                       End Sub
            For Each s In SubItems
                m.DropDownItems.AddRange(s.MenuItems())
            Next
            Return m
        End Function
        Friend Overridable Function MenuItems() As ToolStripItem()
            Dim list As New List(Of ToolStripItem)
            If BeginGroup Then list.Add(New ToolStripSeparator())
            list.Add(MenuItem())
            Return list.ToArray()
        End Function
    End Class

    Partial Public Class ButtonItem
        Inherits BaseItem
        Public Sub New()
        End Sub
        Public Sub New(name As String, text As String)
            Me.Name = name
            Me.Text = text
        End Sub
        Public Property ButtonStyle As eButtonStyle
        Public Property Checked As Boolean
        Public Property ForeColor As Color
        Public Property HotFontUnderline As Boolean
        Public Property HotForeColor As Color
        Public Property HotTrackingStyle As eHotTrackingStyle
        Public Property Icon As Icon
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property ImagePaddingHorizontal As Integer
        Public Property ImagePaddingVertical As Integer
        Public Property ImagePosition As eImagePosition
        Public Property SubItemsExpandWidth As Integer
        Public Property AutoExpandOnClick As Boolean
        Public Property CanCustomize As Boolean
        Public Property ShowSubItems As Boolean = True
    End Class

    Partial Public Class Office2007StartButton
        Inherits ButtonItem
    End Class

    ' A container of items; in a menu its items stand in its place.
    Partial Public Class ItemContainer
        Inherits BaseItem
        Public Property BackgroundStyle As New ElementStyle
        Public Property TitleStyle As New ElementStyle
        Public Property ItemSpacing As Integer
        Public Property LayoutOrientation As eOrientation
        Public Property MinimumSize As Size
        Friend Overrides Function MenuItems() As ToolStripItem()
            Return SubItems.SelectMany(Function(s) s.MenuItems()).ToArray()
        End Function
    End Class

    Partial Public Class ExplorerBarGroupItem
        Inherits BaseItem
        Public Property BackStyle As New ElementStyle
        Public Property TitleStyle As New ElementStyle
        Public Property TitleHotStyle As New ElementStyle
        ''' <summary>
        ''' Expanded only holds its value: ExplorerBar.ShowItems lists every group's items whatever
        ''' it is, whereas in DotNetBar a group that is not expanded shows only its title.
        ''' </summary>
        Public Property Expanded As Boolean
        Public Property StockStyle As eExplorerBarStockStyle
    End Class

    ' A tab of the ribbon; Panel is what it shows.
    Partial Public Class RibbonTabItem
        Inherits BaseItem
        Public Property Panel As RibbonPanel
        Public Property Checked As Boolean
        ''' <summary>
        ''' Only sets Checked and raises Click, so other tabs keep their Checked value and no panel
        ''' is shown or hidden (RibbonControl.SelectTab does that), whereas DotNetBar's Select makes
        ''' this tab the ribbon's shown tab.
        ''' </summary>
        Public Sub [Select]()
            Checked = True
            RaiseClick()
        End Sub
    End Class

    ' A button; its SubItems drop down as a menu when it is clicked.
    Partial Public Class ButtonX
        Inherits Button
        Public ReadOnly Property SubItems As New SubItemsCollection
        ''' <summary>
        ''' AutoExpandOnClick is not read: OnClick opens the menu on any click while SubItems is not
        ''' empty, whereas in DotNetBar a false value leaves the drop-down to the button's expand
        ''' part and a click on the button itself only raises Click.
        ''' </summary>
        Public Property AutoExpandOnClick As Boolean
        Public Property ColorTable As Integer
        Public Property Shape As Object
        Public Property Style As eDotNetBarStyle
        Public Property ImagePosition As eImagePosition
        Public Property Tooltip As String
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If SubItems.Count > 0 Then
                Dim menu As New ContextMenuStrip()
                For Each s In SubItems
                    menu.Items.AddRange(s.MenuItems())
                Next
                menu.Show(Me, New Point(0, Height))
            End If
        End Sub
    End Class

    Partial Public Class PanelEx
        Inherits Panel
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property Style As New ItemStyle
    End Class

    Partial Public Class RibbonPanel
        Inherits Panel
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property Style As New ElementStyle
        Public Property StyleMouseDown As New ElementStyle
        Public Property StyleMouseOver As New ElementStyle
    End Class

    ' The ribbon: a strip with the quick-access items and the tabs; the checked tab's panel below.
    Partial Public Class RibbonControl
        Inherits ContainerControl
        Private ReadOnly mStrip As New MenuStrip With {.Dock = DockStyle.Top}
        Public ReadOnly Property Items As New SubItemsCollection
        Public ReadOnly Property QuickToolbarItems As New SubItemsCollection
        Public Property BackgroundStyle As New ElementStyle
        Public Property CanCustomize As Boolean
        Public Property CaptionVisible As Boolean
        Public Property KeyTipsFont As Font
        Public Property Style As eDotNetBarStyle
        Public Property SystemText As New RibbonSystemText
        Public Property TabGroupHeight As Integer
        Public Property UseCustomizeDialog As Boolean
        Public Sub New()
            Controls.Add(mStrip)
        End Sub
        ''' <summary>
        ''' The strip entries are built once, when the control is created, so tabs or quick-access
        ''' items added to Items or QuickToolbarItems after that never appear, whereas DotNetBar's
        ''' ribbon shows later changes to its collections.
        ''' </summary>
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ShowItems()
        End Sub
        Public ReadOnly Property SelectedRibbonTabItem As RibbonTabItem
            Get
                Return Items.OfType(Of RibbonTabItem)().FirstOrDefault(Function(t) t.Checked)
            End Get
        End Property
        Private Sub ShowItems()
            mStrip.Items.Clear()
            For Each q In QuickToolbarItems
                mStrip.Items.AddRange(q.MenuItems())
            Next
            For Each t In Items.OfType(Of RibbonTabItem)()
                Dim tab = t
                If tab.Panel IsNot Nothing Then tab.Panel.Dock = DockStyle.Fill
                Dim m As New ToolStripMenuItem(tab.Text) With {.Name = tab.Name, .Visible = tab.Visible}
                AddHandler m.Click, Sub() SelectTab(tab)
                AddHandler tab.VisibleChanged, Sub()
                                                   m.Text = tab.Text
                                                   m.Visible = tab.Visible
                                               End Sub
                mStrip.Items.Add(m)
                If tab.Checked Then SelectTab(tab)
            Next
        End Sub
        Public Sub SelectTab(tab As RibbonTabItem)
            For Each t In Items.OfType(Of RibbonTabItem)()
                t.Checked = t Is tab
                If t.Panel IsNot Nothing Then t.Panel.Visible = t Is tab
                For Each m In mStrip.Items.OfType(Of ToolStripMenuItem)()
                    If m.Name = t.Name Then m.Checked = t Is tab
                Next
            Next
            If tab.Panel IsNot Nothing Then tab.Panel.BringToFront()
            tab.RaiseClick()
        End Sub
        Public Sub SelectFirstVisibleRibbonTab()
            Dim tab = Items.OfType(Of RibbonTabItem)().FirstOrDefault(Function(t) t.Visible)
            If tab IsNot Nothing Then SelectTab(tab)
        End Sub
        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            ' The tabs' strip above a panel of buttons.
            MyBase.SetBoundsCore(x, y, width, Math.Max(height, 100), specified)
        End Sub
    End Class

    ' The quick menu at the side: each group's items as buttons under its title.
    Partial Public Class ExplorerBar
        Inherits FlowLayoutPanel
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public ReadOnly Property Groups As New SubItemsCollection
        Public Property BackStyle As New ElementStyle
        Public Property GroupImages As ImageList
        Public Property Images As ImageList
        Public Property StockStyle As eExplorerBarStockStyle
        Public Property ThemeAware As Boolean
        Public Sub New()
            FlowDirection = FlowDirection.TopDown
            WrapContents = False
            AutoScroll = True
        End Sub
        ''' <summary>
        ''' Buttons are built once, when the control is created, so groups or items added afterwards
        ''' are not shown, whereas DotNetBar's explorer bar shows later changes to Groups.
        ''' </summary>
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ShowItems()
        End Sub
        Private Sub ShowItems()
            Controls.Clear()
            For Each g In Groups
                Controls.Add(New Label With {.Text = g.Text, .AutoSize = True, .Font = New Font(Font, FontStyle.Bold)})
                For Each i In g.SubItems
                    Dim item = i
                    Dim b As New Button With {.Text = item.Text, .Name = item.Name, .Width = Math.Max(Width - 8, 100), .Visible = item.Visible}
                    AddHandler b.Click, Sub() item.RaiseClick()
                    AddHandler item.VisibleChanged, Sub()
                                                        b.Visible = item.Visible
                                                        b.Text = item.Text
                                                    End Sub
                    Controls.Add(b)
                Next
            Next
        End Sub
    End Class

    ' Holds the colour style that the program chooses.
    Partial Public Class StyleManager
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        ''' <summary>
        ''' ManagerStyle and MetroColorParameters only hold their values and restyle nothing,
        ''' whereas DotNetBar's StyleManager applies the chosen style to the controls that follow
        ''' it.
        ''' </summary>
        Public Property ManagerStyle As eStyle
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables
    Public Structure MetroColorGeneratorParameters
        Public Sub New(canvasColor As Color, baseColor As Color)
            Me.CanvasColor = canvasColor
            Me.BaseColor = baseColor
        End Sub
        Public Property CanvasColor As Color
        Public Property BaseColor As Color
    End Structure
End Namespace

Namespace DevComponents.DotNetBar.Controls
    Partial Public Class TextBoxX
        Inherits TextBox
    End Class
End Namespace
