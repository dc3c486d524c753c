' Stands in for the VBLibrary VB6 runtime: the VB6 intrinsic controls (label, text box, buttons,
' frames, combo and list boxes, picture box, masked edit, timer, image list) on Windows Forms, with
' the VB6 members and events the program uses.

Namespace VBLibrary

    ''' <summary>A VB6 property with an index, written and read as x(i) (ColWidth(i), TabCaption(i)...).</summary>
    Public Class VB6Indexed(Of T)
        Private ReadOnly mGet As Func(Of Integer, T), mSet As Action(Of Integer, T)

        Friend Sub New(g As Func(Of Integer, T), s As Action(Of Integer, T))
            mGet = g
            mSet = s
        End Sub

        Default Public Property Item(Index As Integer) As T
            Get
                Return mGet(Index)
            End Get
            Set(value As T)
                mSet(Index, value)
            End Set
        End Property
    End Class

    Public Module VB6Extensions
        <Extension()>
        Public Sub SetFocus(c As Control)
            ' Focus returns False without any error when the control cannot take the focus. VB6's
            ' SetFocus raises run-time error 5 on a hidden or disabled control.
            c.Focus()
        End Sub

        ''' <summary>Appends an element to an array, as the program does with its UDT arrays.</summary>
        <Extension()>
        Public Sub Add(Of T)(ByRef arr As T(), item As T)
            Dim n = If(arr Is Nothing, 0, arr.Length)
            ReDim Preserve arr(n)
            arr(n) = item
        End Sub
    End Module

    ''' <summary>The VB6 list of a combo or list box: the texts and their ItemData, NewIndex.</summary>
    Friend Class VB6ListData
        Private ReadOnly mItems As IList
        Private ReadOnly mData As New List(Of Integer)
        Public NewIndex As Integer = -1

        Public Sub New(items As IList)
            mItems = items
        End Sub

        ''' <summary>Index -1 appends (in sorted order for a sorted list).</summary>
        Public Sub Add(s As String, i As Integer)
            If i < 0 Then i = mItems.Add(s) Else mItems.Insert(i, s)
            mData.Insert(Math.Min(i, mData.Count), 0)
            NewIndex = i
        End Sub

        Public Sub Remove(i As Integer)
            mItems.RemoveAt(i)
            If i < mData.Count Then mData.RemoveAt(i)
        End Sub

        Public Sub Clear()
            mItems.Clear()
            mData.Clear()
            NewIndex = -1
        End Sub

        Public Function Text(i As Integer) As String
            Return If(i >= 0 AndAlso i < mItems.Count, CStr(mItems(i)), "")
        End Function

        ''' <summary>
        ''' Reading past the stored data gives 0, and writing past the item count grows the data
        ''' list. VB6 raises error 381 for an ItemData index outside the list.
        ''' </summary>
        Public Property Data(i As Integer) As Integer
            Get
                Return If(i < mData.Count, mData(i), 0)
            End Get
            Set(value As Integer)
                Do While mData.Count <= i
                    mData.Add(0)
                Loop
                mData(i) = value
            End Set
        End Property
    End Class

    Public Class VB6Label
        Inherits Label

        ''' <summary>
        ''' The value is only stored and changes nothing on screen. In VB6 it switches the control
        ''' between a flat and a 3-D look.
        ''' </summary>
        Public Property Appearance As VB6AppearanceConstants

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ''' <summary>Transparent (0) shows what lies behind the label.</summary>
        Public Property BackStyle As VB6BackStyleConstants
            Get
                Return If(BackColor = Color.Transparent, 0, 1)
            End Get
            Set(value As VB6BackStyleConstants)
                ' Setting 1 (opaque) leaves a transparent BackColor as it was. In VB6, opaque
                ' paints the label's BackColor.
                If value = 0 Then BackColor = Color.Transparent
            End Set
        End Property

        Public Shadows Property BorderStyle As VB6BorderStyleConstants
            Get
                Return CType(MyBase.BorderStyle, VB6BorderStyleConstants)
            End Get
            Set(value As VB6BorderStyleConstants)
                MyBase.BorderStyle = CType(value, BorderStyle)
            End Set
        End Property

        Public Property FontBold As Boolean
            Get
                Return Font.Bold
            End Get
            Set(value As Boolean)
                Font = New Font(Font, If(value, Font.Style Or FontStyle.Bold, Font.Style And Not FontStyle.Bold))
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                ' A fixed 15 twips per pixel is used here, as in the other Left, Top and Height
                ' wrappers. VB6 converts with the screen's twips per pixel, which is 15 only at 96
                ' DPI.
                Return MyBase.Width * 15
            End Get
            Set(value As Integer)
                MyBase.Width = value \ 15
            End Set
        End Property
    End Class

    Public Class VB6TextBox
        Inherits TextBox

        Public Event Change()
        Public Event DblClick()
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)
        Public Shadows Event KeyUp(ByRef KeyCode As Short, ByRef Shift As Short)

        Private mVisible As Boolean = True

        ''' <summary>The control's own setting, also while its container is hidden, as VB6 read it.</summary>
        Public Shadows Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                MyBase.Visible = value
            End Set
        End Property

        Public Shadows Property ScrollBars As VBRUN.ScrollBarConstants
            Get
                Return CType(MyBase.ScrollBars, VBRUN.ScrollBarConstants)
            End Get
            Set(value As VBRUN.ScrollBarConstants)
                MyBase.ScrollBars = CType(value, ScrollBars)
            End Set
        End Property

        Public Property PasswordChar_ As Char
            Get
                Return PasswordChar
            End Get
            Set(value As Char)
                PasswordChar = value
            End Set
        End Property

        Public Property SelStart As Integer
            Get
                Return SelectionStart
            End Get
            Set(value As Integer)
                SelectionStart = value
            End Set
        End Property

        Public Property SelLength As Integer
            Get
                Return SelectionLength
            End Get
            Set(value As Integer)
                SelectionLength = value
            End Set
        End Property

        Public Property SelText As String
            Get
                Return SelectedText
            End Get
            Set(value As String)
                SelectedText = value
            End Set
        End Property

        ''' <summary>
        ''' The property is write-only here, and the value is dropped when the control is not on a
        ''' VB6Form. In VB6, ToolTipText can also be read.
        ''' </summary>
        Public WriteOnly Property ToolTipText As String
            Set(value As String)
                Dim f = TryCast(FindForm(), VB6Form)
                If f IsNot Nothing Then f.ToolTip1.SetToolTip(Me, value)
            End Set
        End Property

        Public Shadows Property Left As Integer
            Get
                Return MyBase.Left * 15
            End Get
            Set(value As Integer)
                MyBase.Left = value \ 15
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return MyBase.Top * 15
            End Get
            Set(value As Integer)
                MyBase.Top = value \ 15
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If VB6Form.Live(Me) Then RaiseEvent Change()
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick()
        End Sub

        ''' <summary>KeyAscii set to 0 swallows the key; another value replaces it.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim k = CShort(AscW(e.KeyChar))
            RaiseEvent KeyPress(k)
            If k = 0 Then e.Handled = True Else e.KeyChar = ChrW(k)
        End Sub

        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            Dim k = CShort(e.KeyCode), s = CShort(CInt(e.Modifiers) >> 16)
            RaiseEvent KeyUp(k, s)
        End Sub
    End Class

    Public Class VB6CommandButton
        Inherits Button

        ''' <summary>
        ''' Style and DisabledPicture are stored but unused, so Picture shows whatever the style.
        ''' VB6 shows Picture only in graphical style (1), and shows DisabledPicture while the
        ''' button is disabled.
        ''' </summary>
        Public Property Style As VBRUN.ButtonConstants
        Public Property DisabledPicture As Image

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property Picture As Image
            Get
                Return Image
            End Get
            Set(value As Image)
                Image = value
            End Set
        End Property
    End Class

    Public Class VB6OptionButton
        Inherits RadioButton

        ''' <summary>As in VB6, Click comes when the button becomes selected, by the user or by code.</summary>
        Public Shadows Event Click()

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If Checked AndAlso VB6Form.Live(Me) Then RaiseEvent Click()
        End Sub
    End Class

    Public Class VB6CheckBox
        Inherits CheckBox

        ''' <summary>As in VB6, Click comes whenever Value changes, by the user or by code.</summary>
        Public Shadows Event Click()

        ''' <summary>0 unchecked, 1 checked (any other non-zero, such as True, checks), 2 grayed.</summary>
        Public Property Value As Short
            Get
                Return CShort(CheckState)
            End Get
            Set(value As Short)
                CheckState = If(value = 0, CheckState.Unchecked, If(value = 2, CheckState.Indeterminate, CheckState.Checked))
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            If VB6Form.Live(Me) Then RaiseEvent Click()
        End Sub
    End Class

    Public Class VB6Frame
        Inherits GroupBox

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * 15
            End Get
            Set(value As Integer)
                MyBase.Height = value \ 15
            End Set
        End Property
    End Class

    Public Class VB6FrameNoBorder
        Inherits Panel
    End Class

    Public Class VB6ComboBox
        Inherits ComboBox

        Private ReadOnly mList As VB6ListData

        ''' <summary>As in VB6, Click comes when an item gets selected, by the user or by code.</summary>
        Public Shadows Event Click()
        Public Event Change()

        Public Sub New()
            mList = New VB6ListData(Items)
        End Sub

        Private mVisible As Boolean = True

        ''' <summary>The control's own setting, also while its container is hidden, as VB6 read it.</summary>
        Public Shadows Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                MyBase.Visible = value
            End Set
        End Property

        ''' <summary>0 drop-down combo, 1 simple, 2 drop-down list.</summary>
        Public Property Style As VBRUN.ComboBoxConstants
            Get
                Return {1, 0, 2}(DropDownStyle)
            End Get
            Set(value As VBRUN.ComboBoxConstants)
                ' Style can be set at run time here. In VB6, a combo box's Style is read-only at
                ' run time.
                DropDownStyle = CType({1, 0, 2}(value), ComboBoxStyle)
            End Set
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property List(Index As Integer) As String
            Get
                Return mList.Text(Index)
            End Get
        End Property

        Public Property ItemData(Index As Integer) As Integer
            Get
                Return mList.Data(Index)
            End Get
            Set(value As Integer)
                mList.Data(Index) = value
            End Set
        End Property

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mList.NewIndex
            End Get
        End Property

        Public Sub AddItem(Item As String, Optional Index As Integer = -1)
            mList.Add(Item, Index)
        End Sub

        Public Sub Clear()
            mList.Clear()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If SelectedIndex >= 0 AndAlso VB6Form.Live(Me) Then RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If VB6Form.Live(Me) Then RaiseEvent Change()
        End Sub
    End Class

    Public Class VB6ListBox
        Inherits ListBox

        Private ReadOnly mList As VB6ListData

        ''' <summary>As in VB6, Click comes when the selection changes, by the user or by code.</summary>
        Public Shadows Event Click()

        Public Sub New()
            mList = New VB6ListData(Items)
        End Sub

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property List(Index As Integer) As String
            Get
                Return mList.Text(Index)
            End Get
        End Property

        Public Property ItemData(Index As Integer) As Integer
            Get
                Return mList.Data(Index)
            End Get
            Set(value As Integer)
                mList.Data(Index) = value
            End Set
        End Property

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mList.NewIndex
            End Get
        End Property

        Public Property Selected(Index As Integer) As Boolean
            Get
                Return GetSelected(Index)
            End Get
            Set(value As Boolean)
                SetSelected(Index, value)
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return SelectedIndices.Count
            End Get
        End Property

        Public Sub AddItem(Item As String, Optional Index As Integer = -1)
            mList.Add(Item, Index)
        End Sub

        Public Sub RemoveItem(Index As Integer)
            mList.Remove(Index)
        End Sub

        Public Sub Clear()
            mList.Clear()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If SelectedIndex >= 0 AndAlso VB6Form.Live(Me) Then RaiseEvent Click()
        End Sub
    End Class

    ''' <summary>A VB6 list box in check-box style: Selected(i) is the check of item i.</summary>
    Public Class VB6CheckedListBox
        Inherits CheckedListBox

        Private ReadOnly mList As VB6ListData
        Public ReadOnly Selected As New VB6Indexed(Of Boolean)(AddressOf GetItemChecked, AddressOf SetItemChecked)
        Public Property ItemDataValues As String

        Public Sub New()
            mList = New VB6ListData(Items)
        End Sub

        Public Sub set_Selected(Index As Integer, value As Boolean)
            SetItemChecked(Index, value)
        End Sub

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property List(Index As Integer) As String
            Get
                Return mList.Text(Index)
            End Get
        End Property

        Public Property ItemData(Index As Integer) As Integer
            Get
                Return mList.Data(Index)
            End Get
            Set(value As Integer)
                mList.Data(Index) = value
            End Set
        End Property

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mList.NewIndex
            End Get
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return CheckedIndices.Count
            End Get
        End Property

        Public Sub AddItem(Item As String, Optional Index As Integer = -1)
            mList.Add(Item, Index)
        End Sub

        Public Sub Clear()
            mList.Clear()
        End Sub
    End Class

    Public Class VB6PictureBox
        Inherits PictureBox

        Public Property Appearance As VB6AppearanceConstants
        ''' <summary>
        ''' The value is only stored. In VB6, True keeps what is drawn in a persistent image that is
        ''' repainted automatically.
        ''' </summary>
        Public Property AutoRedraw As Boolean

        Public Shadows Property BorderStyle As VB6BorderStyleConstants
            Get
                Return CType(MyBase.BorderStyle, VB6BorderStyleConstants)
            End Get
            Set(value As VB6BorderStyleConstants)
                MyBase.BorderStyle = CType(value, BorderStyle)
            End Set
        End Property

        ''' <summary>The picture is the background image, the same object at each read.</summary>
        Public Property Picture As Image
            Get
                Return BackgroundImage
            End Get
            Set(value As Image)
                ' A Windows Forms background image tiles by default. VB6 draws the picture once at
                ' the top-left corner.
                BackgroundImage = value
            End Set
        End Property
    End Class

    Public Class VB6Image
        Inherits PictureBox
    End Class

    Public Class VB6MaskEdBox
        Inherits MaskedTextBox

        Public Event Change()
        ''' <summary>
        ''' The value is only stored and does not affect copy or cut. In VB6 it decides whether mask
        ''' literals go to the clipboard.
        ''' </summary>
        Public Property ClipMode As MSMask.ClipModeConstants

        ''' <summary>As in VB6, the text stays when the mask changes (cleared, text set, mask put back).</summary>
        Public Shadows Property Mask As String
            Get
                Return MyBase.Mask
            End Get
            Set(value As String)
                Dim sTexto As String = Text
                MyBase.Mask = value
                If value <> "" AndAlso sTexto <> "" Then Text = sTexto
            End Set
        End Property

        ''' <summary>The text as shown, with literals and prompt characters.</summary>
        Public ReadOnly Property FormattedText As String
            Get
                Return If(Mask = "", Text, MaskedTextProvider.ToString(True, True))
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If VB6Form.Live(Me) Then RaiseEvent Change()
        End Sub
    End Class

    ''' <summary>VB6 timer: ticks every Interval ms while Enabled and Interval is above 0.</summary>
    Public Class VB6Timer
        Inherits Timer

        Private mInterval As Integer, mEnabled As Boolean = True, mTicking As Boolean
        Public Event Timer()
        Public Property Name6 As String
        Public Property ParentForm As IVB6ComponentContainer

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Shadows Property Interval As Integer
            Get
                Return mInterval
            End Get
            Set(value As Integer)
                mInterval = value
                If value > 0 Then MyBase.Interval = value
                MyBase.Enabled = mEnabled AndAlso value > 0
            End Set
        End Property

        Public Shadows Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                MyBase.Enabled = value AndAlso mInterval > 0
            End Set
        End Property

        ''' <summary>As in VB6, no Timer event while the one before is still running (a dialog it shows).</summary>
        Protected Overrides Sub OnTick(e As EventArgs)
            MyBase.OnTick(e)
            If mTicking Then Return
            mTicking = True
            Try
                RaiseEvent Timer()
            Finally
                mTicking = False
            End Try
        End Sub
    End Class

    Public Class VB6ImageList
        Inherits Component
        Implements ISupportInitialize

        Public Property ImageList As ImageList
        Public Property MaskColor As Color
        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As IVB6ComponentContainer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Placed on two forms; the program opens no dialog through it.</summary>
    Public Class VB6CommonDialog
        Inherits Component

        Public Property ColorDialog As ColorDialog
        Public Property FontDialog As FontDialog
        Public Property OpenFileDialog As OpenFileDialog
        Public Property PrintDialog As PrintDialog
        Public Property SaveFileDialog As SaveFileDialog
        Public Property FontSize As Single
        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As IVB6ComponentContainer
    End Class

End Namespace
