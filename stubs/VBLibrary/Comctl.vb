' Stands in for the VBLibrary VB6 runtime: the VB6 common controls the program uses (SSTab, StatusBar,
' Toolbar and its buttons, TreeView and its nodes) on Windows Forms.

Namespace VBLibrary

    ''' <summary>VB6 SSTab on a TabControl: Tab is the page index; the user can't pick a disabled tab, hidden ones are taken out.</summary>
    Public Class VB6SSTab
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly mPages As New List(Of TabPage), mOff As New HashSet(Of TabPage)
        Private mPrevious As Short, mSetting As Boolean

        ''' <summary>Comes on every change of Tab, by the user or by code.</summary>
        Public Shadows Event Click(ByRef PreviousTab As Short)

        ''' <summary>
        ''' TabCaptionAlignment and TabMaxWidth are only stored here. In the VB6 SSTab, TabMaxWidth
        ''' limits the width of each tab; here neither property changes anything on screen.
        ''' </summary>
        Public Property TabCaptionAlignment As StringAlignment
        Public Property TabMaxWidth As Single
        Public ReadOnly TabCaption As New VB6Indexed(Of String)(Function(i) mPages(i).Text, AddressOf set_TabCaption)
        Public ReadOnly TabEnabled As New VB6Indexed(Of Boolean)(Function(i) Not mOff.Contains(mPages(i)), AddressOf set_TabEnabled)
        Public ReadOnly TabVisible As New VB6Indexed(Of Boolean)(Function(i) TabPages.Contains(mPages(i)), AddressOf SetVisible)

        Public Sub set_TabCaption(i As Integer, v As String)
            mPages(i).Text = v
        End Sub

        Public Sub set_TabEnabled(i As Integer, v As Boolean)
            If v Then mOff.Remove(mPages(i)) Else mOff.Add(mPages(i))
        End Sub

        Private Sub SetVisible(i As Integer, v As Boolean)
            If v = TabPages.Contains(mPages(i)) Then Return
            If Not v Then
                TabPages.Remove(mPages(i))
            Else
                TabPages.Insert(mPages.Take(i).Count(Function(p) TabPages.Contains(p)), mPages(i))
            End If
        End Sub

        Public Property Tab As Short
            Get
                Return CShort(If(SelectedTab Is Nothing, mPrevious, mPages.IndexOf(SelectedTab)))
            End Get
            Set(value As Short)
                If Not TabPages.Contains(mPages(value)) Then Return
                mSetting = True
                SelectedTab = mPages(value)
                mSetting = False
                TabChanged()
            End Set
        End Property

        ''' <summary>Raises Click for a new Tab, except while the form is being built.</summary>
        Private Sub TabChanged()
            If SelectedTab Is Nothing OrElse Tab = mPrevious Then Return
            Dim p = mPrevious
            mPrevious = Tab
            If VB6Form.Live(Me) Then RaiseEvent Click(p)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p = TryCast(e.Control, TabPage)
            If p IsNot Nothing AndAlso Not mPages.Contains(p) Then mPages.Add(p)
        End Sub

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            ' Only the user is kept off a disabled tab; code may select it, as in VB6.
            If Not mSetting AndAlso e.TabPage IsNot Nothing AndAlso mOff.Contains(e.TabPage) Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mSetting Then TabChanged()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>VB6 StatusBar: a placeholder control whose panels are the items of its StatusStrip, Panels(1) first.</summary>
    Public Class VB6StatusBar
        Inherits Control
        Implements ISupportInitialize

        Public Property StatusStrip As StatusStrip
        Public ReadOnly Panels As New VB6Indexed(Of ToolStripItem)(Function(i) StatusStrip.Items(i - 1), Nothing)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Private ReadOnly mLargura As New Dictionary(Of ToolStripItem, Integer)

        ''' <summary>Each panel takes the VB6 layout its Tag gives: MinWidth (twips) at least, and
        ''' AutoSize 1 (spring: the room the others leave, which Mono's StatusStrip does not share out).</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each p As ToolStripStatusLabel In StatusStrip.Items
                Dim sMin = VB6Toolbar.TagValue(p.Tag, "MinWidth")
                If sMin <> "" Then p.Width = Math.Max(p.Width, CInt(sMin) \ 15)
                mLargura(p) = p.Width
                p.Spring = VB6Toolbar.TagValue(p.Tag, "AutoSize") = "1"
            Next
            AddHandler StatusStrip.SizeChanged, AddressOf Estica
            Estica()
        End Sub

        ''' <summary>Lays the panels out left to right as VB6 does: one that runs past the bar's edge is cut
        ''' there (Mono's StatusStrip would hide it), and springs share what is left.</summary>
        Private Sub Estica()
            Dim molas = StatusStrip.Items.OfType(Of ToolStripStatusLabel)().Where(Function(p) p.Spring).ToList()
            Dim resto = StatusStrip.DisplayRectangle.Width - molas.Sum(Function(p) p.Margin.Horizontal)
            For Each p As ToolStripItem In StatusStrip.Items
                If molas.Contains(p) Then Continue For
                p.Width = Math.Max(0, Math.Min(mLargura(p), resto - p.Margin.Horizontal))
                resto -= p.Width + p.Margin.Horizontal
            Next
            For Each p In molas
                p.Width = Math.Max(0, resto \ molas.Count)
            Next
        End Sub
    End Class

    ''' <summary>A VB6 toolbar button; Key names it. Stands alone or stands for an item of a VB6Toolbar.</summary>
    Public Class VB6Button
        Private ReadOnly mItem As ToolStripItem
        Private mEnabled As Boolean = True, mVisible As Boolean = True
        Public Property Key As String

        Public Sub New()
        End Sub

        Friend Sub New(item As ToolStripItem)
            mItem = item
            Key = VB6Toolbar.TagValue(item.Tag, "Key")
        End Sub

        Public Property Enabled As Boolean
            Get
                Return If(mItem Is Nothing, mEnabled, mItem.Enabled)
            End Get
            Set(value As Boolean)
                If mItem Is Nothing Then mEnabled = value Else mItem.Enabled = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return If(mItem Is Nothing, mVisible, mItem.Available)
            End Get
            Set(value As Boolean)
                If mItem Is Nothing Then mVisible = value Else mItem.Available = value
            End Set
        End Property
    End Class

    ''' <summary>VB6 Toolbar: a placeholder control whose buttons are the items of its ToolStrip (Buttons(1) first, or by Key).</summary>
    Public Class VB6Toolbar
        Inherits Control
        Implements ISupportInitialize

        Private mStrip As ToolStrip
        Public Event ButtonClick(ByVal Button As VB6Button)
        ''' <summary>
        ''' ButtonHeight, ButtonWidth and ImageList are only stored. In VB6 they size the buttons
        ''' and supply their pictures; here the ToolStrip items keep their own size and images.
        ''' </summary>
        Public Property ButtonHeight As Single
        Public Property ButtonWidth As Single
        Public Property ImageList As VB6ImageList
        Public ReadOnly Buttons As New VB6Buttons(Me)

        Public Property ToolStrip As ToolStrip
            Get
                Return mStrip
            End Get
            Set(value As ToolStrip)
                mStrip = value
                For Each i As ToolStripItem In value.Items
                    Hook(i)
                Next
                AddHandler value.ItemAdded, Sub(s, e) Hook(e.Item)
            End Set
        End Property

        Private Sub Hook(i As ToolStripItem)
            ' Each click passes a new VB6Button wrapped around the item, and Buttons(...) also
            ' builds a new one on each call. VB6 hands back the same Button object, so comparing
            ' buttons with Is fails here; their Key still matches.
            AddHandler i.Click, Sub() RaiseEvent ButtonClick(New VB6Button(i))
        End Sub

        ''' <summary>A setting from a Tag written as name CR value LF ...</summary>
        Friend Shared Function TagValue(tag As Object, name As String) As String
            For Each s In CStr(If(tag, "")).Split(ChrW(10))
                Dim p = s.Split(ChrW(13))
                If p.Length = 2 AndAlso p(0) = name Then Return p(1)
            Next
            Return ""
        End Function

        Public Class VB6Buttons
            Private ReadOnly mBar As VB6Toolbar

            Friend Sub New(bar As VB6Toolbar)
                mBar = bar
            End Sub

            Public ReadOnly Property Count As Integer
                Get
                    Return mBar.ToolStrip.Items.Count
                End Get
            End Property

            Default Public ReadOnly Property Item(Index As Object) As VB6Button
                Get
                    If TypeOf Index Is String Then
                        For Each i As ToolStripItem In mBar.ToolStrip.Items
                            If TagValue(i.Tag, "Key") = CStr(Index) Then Return New VB6Button(i)
                        Next
                        Throw New ArgumentException("Element not found", "Index")
                    End If
                    Return New VB6Button(mBar.ToolStrip.Items(CInt(Index) - 1))
                End Get
            End Property
        End Class

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>VB6 TreeView: Nodes are VB6Node objects, reached by their 1-based Index or by Key.</summary>
    Public Class VB6TreeView
        Inherits TreeView

        Private mImages As VB6ImageList
        Public Shadows ReadOnly Nodes As New VB6Nodes(Me)
        ''' <summary>
        ''' Indentation and Style are only stored. VB6 uses them to set the indent of child nodes
        ''' and which lines, plus signs and pictures are drawn; here they draw nothing.
        ''' </summary>
        Public Property Indentation As Single
        Public Property Style As MSComctlLib.TreeStyleConstants

        ''' <summary>Comes when the user picks a node (not when code sets SelectedItem).</summary>
        Public Event NodeClick(ByVal Node As VB6Node)

        Public Shadows Property LabelEdit As MSComctlLib.LabelEditConstants
            Get
                ' The TreeView starts with label editing off, so this reads tvwManual until it is
                ' set. A VB6 TreeView starts at tvwAutomatic.
                Return If(MyBase.LabelEdit, 0, 1)
            End Get
            Set(value As MSComctlLib.LabelEditConstants)
                MyBase.LabelEdit = value = MSComctlLib.LabelEditConstants.tvwAutomatic
            End Set
        End Property

        Public Shadows Property ImageList As VB6ImageList
            Get
                Return mImages
            End Get
            Set(value As VB6ImageList)
                mImages = value
                MyBase.ImageList = value?.ImageList
            End Set
        End Property

        Public Property SelectedItem As VB6Node
            Get
                Return TryCast(SelectedNode?.Tag, VB6Node)
            End Get
            Set(value As VB6Node)
                SelectedNode = value?.N
            End Set
        End Property

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            ' Only a selection change made by the user raises NodeClick here. Clicking the node
            ' that is already selected therefore raises nothing, whereas VB6 raises NodeClick on
            ' each click of a node.
            If e.Action <> TreeViewAction.Unknown Then RaiseEvent NodeClick(TryCast(e.Node.Tag, VB6Node))
        End Sub
    End Class

    Public Class VB6Nodes
        Implements IEnumerable(Of VB6Node)

        Private ReadOnly mTree As VB6TreeView
        Friend ReadOnly All As New List(Of VB6Node)

        Friend Sub New(tree As VB6TreeView)
            mTree = tree
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return All.Count
            End Get
        End Property

        ''' <summary>By 1-based Index, or by Key.</summary>
        Default Public ReadOnly Property Item(Index As Object) As VB6Node
            Get
                If TypeOf Index Is String Then
                    Dim n = All.Find(Function(x) x.Key = CStr(Index))
                    If n Is Nothing Then Throw New ArgumentException("Element not found", "Index")
                    Return n
                End If
                Return All(CInt(Index) - 1)
            End Get
        End Property

        ''' <summary>Adds a node as a root (no Relative), as the last child of Relative (tvwChild) or after it (tvwNext).</summary>
        Public Function Add(Optional Relative As Object = Nothing, Optional Relationship As Object = Nothing, Optional Key As Object = Nothing,
                            Optional Text As Object = Nothing, Optional Image As Object = Nothing, Optional SelectedImage As Object = Nothing) As VB6Node
            Dim k = If(Key Is Nothing, "", CStr(Key))
            If k <> "" AndAlso All.Exists(Function(x) x.Key = k) Then Throw New ArgumentException("Key is not unique in collection", "Key")
            Dim n As New VB6Node(New TreeNode(If(Text Is Nothing, "", CStr(Text)))) With {.Key = k}
            Dim rel As VB6Node = If(Relative Is Nothing OrElse TypeOf Relative Is VB6Node, Relative, Item(Relative))
            If rel Is Nothing Then
                DirectCast(mTree, TreeView).Nodes.Add(n.N)
            ElseIf CInt(If(Relationship, 2)) = MSComctlLib.TreeRelationshipConstants.tvwChild Then
                rel.N.Nodes.Add(n.N)
            Else
                Dim sibs = If(rel.N.Parent Is Nothing, DirectCast(mTree, TreeView).Nodes, rel.N.Parent.Nodes)
                sibs.Insert(rel.N.Index + 1, n.N)
            End If
            ' SelectedImage is ignored, and the node shows Image when selected too. VB6 uses
            ' SelectedImage for a selected node.
            If Image IsNot Nothing AndAlso Not Image.Equals(0) Then n.Image = Image
            All.Add(n)
            Return n
        End Function

        Public Sub Clear()
            DirectCast(mTree, TreeView).Nodes.Clear()
            All.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of VB6Node) Implements IEnumerable(Of VB6Node).GetEnumerator
            Return All.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return All.GetEnumerator()
        End Function
    End Class

    Public Class VB6Node
        Friend ReadOnly N As TreeNode
        Public Property Key As String
        Public Property Tag As Object

        Friend Sub New(node As TreeNode)
            N = node
            node.Tag = Me
        End Sub

        Public Property Text As String
            Get
                Return N.Text
            End Get
            Set(value As String)
                N.Text = value
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return N.IsExpanded
            End Get
            Set(value As Boolean)
                If value Then N.Expand() Else N.Collapse()
            End Set
        End Property

        ''' <summary>1-based index of the tree's image list, or a key of it.</summary>
        Public Property Image As Object
            Get
                Return If(N.ImageKey <> "", N.ImageKey, CObj(N.ImageIndex + 1))
            End Get
            Set(value As Object)
                If TypeOf value Is String Then
                    N.ImageKey = CStr(value)
                    N.SelectedImageKey = CStr(value)
                Else
                    N.ImageIndex = CInt(value) - 1
                    N.SelectedImageIndex = CInt(value) - 1
                End If
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return N.IsSelected
            End Get
            Set(value As Boolean)
                If value Then N.TreeView.SelectedNode = N
            End Set
        End Property

        Public ReadOnly Property [Next] As VB6Node
            Get
                Return TryCast(N.NextNode?.Tag, VB6Node)
            End Get
        End Property

        Public ReadOnly Property Previous As VB6Node
            Get
                Return TryCast(N.PrevNode?.Tag, VB6Node)
            End Get
        End Property

        Public ReadOnly Property Parent As VB6Node
            Get
                Return TryCast(N.Parent?.Tag, VB6Node)
            End Get
        End Property

        Public ReadOnly Property Children As Integer
            Get
                Return N.Nodes.Count
            End Get
        End Property

        ''' <summary>1-based place in the tree's Nodes collection.</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return CType(N.TreeView, VB6TreeView).Nodes.All.IndexOf(Me) + 1
            End Get
        End Property
    End Class

End Namespace
