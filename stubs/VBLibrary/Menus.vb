' Stands in for the VBLibrary VB6 runtime: VB6 menus (VB6MainMenu, VB6Menu) and control arrays
' (VB6ControlArray), whose elements' events reach the form's <array>_<event>(Index) handlers.

Namespace VBLibrary

    Public Class VB6MainMenu
        Inherits MenuStrip
    End Class

    Public Class VB6Menu
        Inherits ToolStripMenuItem

        Public Property HelpContextID As Integer

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ''' <summary>The item's own setting, whether or not its menu is open.</summary>
        Public Shadows Property Visible As Boolean
            Get
                Return Available
            End Get
            Set(value As Boolean)
                Available = value
            End Set
        End Property
    End Class

    Friend Interface IVB6ControlArray
        Sub Bind(form As Object, name As String)
    End Interface

    ''' <summary>
    ''' A VB6 control array. Each element's index is the _NNN end of its name. Once its form is built
    ''' (ObjectIsInitializing = False), each event of the elements calls the form's method
    ''' &lt;array&gt;_&lt;event&gt;(Index), name matched without regard to case.
    ''' </summary>
    Public Class VB6ControlArray(Of T As {Class, New})
        Implements IVB6ControlArray

        Private ReadOnly mItems As New SortedDictionary(Of Integer, T)
        Private mForm As Object, mName As String
        Private ReadOnly mHandlers As New List(Of Tuple(Of EventInfo, MethodInfo))

        Public Sub New(items As T())
            For Each x In items
                Dim n As String = If(TryCast(x, Control)?.Name, TryCast(x, ToolStripItem)?.Name)
                mItems(CInt(n.Substring(n.LastIndexOf("_"c) + 1))) = x
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        ''' <summary>The element of that index; as in VB6, error 340 when the array has none.</summary>
        Default Public ReadOnly Property Item(Index As Integer) As T
            Get
                Dim r As T = Nothing
                If Not mItems.TryGetValue(Index, r) Then Err.Raise(340, mName, "Control array element '" & Index & "' doesn't exist")
                Return r
            End Get
        End Property

        ''' <summary>VB6's Load of a new element (a menu item): placed after the last one, its events
        ''' joined as the others' are.</summary>
        Public Sub Load(Index As Integer)
            Dim x As New T
            Dim item = TryCast(x, ToolStripItem), last = TryCast(mItems.Last().Value, ToolStripItem)
            item.Name = mName & "_" & Index.ToString("000")
            item.Font = last.Font
            last.Owner.Items.Insert(last.Owner.Items.IndexOf(last) + 1, item)
            mItems(Index) = x
            If mForm IsNot Nothing Then Join(Index, x)
        End Sub

        Private Sub Bind(form As Object, name As String) Implements IVB6ControlArray.Bind
            If mForm IsNot Nothing Then Return
            mForm = form
            mName = name
            Dim seen As New HashSet(Of String)
            Dim t = GetType(T)
            Do While t IsNot Nothing
                For Each ev In t.GetEvents(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
                    If Not seen.Add(ev.Name) Then Continue For
                    Dim m = form.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).FirstOrDefault(
                        Function(x) String.Equals(x.Name, name & "_" & ev.Name, StringComparison.OrdinalIgnoreCase) AndAlso x.GetParameters().Length = 1)
                    If m IsNot Nothing Then mHandlers.Add(Tuple.Create(ev, m))
                Next
                t = t.BaseType
            Loop
            For Each kv In mItems
                Join(kv.Key, kv.Value)
            Next
        End Sub

        Private Sub Join(index As Integer, item As T)
            For Each h In mHandlers
                Dim nArgs = h.Item1.EventHandlerType.GetMethod("Invoke").GetParameters().Length
                Dim d = [Delegate].CreateDelegate(h.Item1.EventHandlerType, New Handler(mForm, h.Item2, index), GetType(Handler).GetMethod(If(nArgs = 0, "Run0", "Run2")), False)
                If d IsNot Nothing Then h.Item1.AddEventHandler(item, d)
            Next
        End Sub

        Private Class Handler
            Private ReadOnly mForm As Object, mMethod As MethodInfo, mIndex As Short

            Public Sub New(form As Object, method As MethodInfo, index As Integer)
                mForm = form
                mMethod = method
                mIndex = CShort(index)
            End Sub

            Public Sub Run0()
                Try
                    mMethod.Invoke(mForm, New Object() {mIndex})
                Catch ex As TargetInvocationException
                    ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                End Try
            End Sub

            Public Sub Run2(sender As Object, e As EventArgs)
                Run0()
            End Sub
        End Class
    End Class

End Namespace
