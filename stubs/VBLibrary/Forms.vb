' Stands in for the VBLibrary VB6 runtime: the VB6 form (VB6Form, VB6MdiForm) on Windows Forms, with
' VB6's life cycle (Load, QueryUnload, Unload), events and twips.

Namespace VBLibrary

    Public Class VB6Form
        Inherits Form
        Implements IVB6ComponentContainer

        Friend Shared ReadOnly Loaded As New List(Of VB6Form)
        Private mInit, mLoaded, mUnloading, mUnloaded, mAsking, mRecusou, mAbrindo, mFechaAoAbrir As Boolean
        Private mPointer As VBRUN.MousePointerConstants

        Public ReadOnly ToolTip1 As New ToolTip()
        Public Property HelpContextID As Integer
        Public Property MDIChild As Boolean

        Public Event Unload(ByRef Cancel As Short)
        Public Event QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short)
        Public Shadows Event KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)

        Protected Overridable Sub InitializeComponents()
        End Sub

        ''' <summary>Set False at the end of InitializeComponents: joins the control arrays to their handlers.</summary>
        Public Property ObjectIsInitializing As Boolean
            Get
                Return mInit
            End Get
            Set(value As Boolean)
                mInit = value
                If value Then Return
                Dim t As Type = Me.GetType()
                Do While t IsNot GetType(VB6Form)
                    For Each f In t.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                        Dim a = TryCast(f.GetValue(Me), IVB6ControlArray)
                        If a IsNot Nothing Then a.Bind(Me, f.Name.TrimStart("_"c))
                    Next
                    t = t.BaseType
                Loop
            End Set
        End Property

        ''' <summary>VB6 raised no control events for the values a form is built with: only on a built form.</summary>
        Friend Shared Function Live(c As Control) As Boolean
            Dim f = TryCast(c.FindForm(), VB6Form)
            Return f IsNot Nothing AndAlso Not f.ObjectIsInitializing
        End Function

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Shadows Property BorderStyle As VBRUN.FormBorderStyleConstants
            Get
                Return If(FormBorderStyle = FormBorderStyle.None, 0, If(FormBorderStyle = FormBorderStyle.FixedSingle, 1, 2))
            End Get
            Set(value As VBRUN.FormBorderStyleConstants)
                FormBorderStyle = If(value = 0, FormBorderStyle.None, If(value = 1, FormBorderStyle.FixedSingle, FormBorderStyle.Sizable))
            End Set
        End Property

        Public Property MaxButton As Boolean
            Get
                Return MaximizeBox
            End Get
            Set(value As Boolean)
                MaximizeBox = value
            End Set
        End Property

        Public Property MinButton As Boolean
            Get
                Return MinimizeBox
            End Get
            Set(value As Boolean)
                MinimizeBox = value
            End Set
        End Property

        Public Property MousePointer As VBRUN.MousePointerConstants
            Get
                Return mPointer
            End Get
            Set(value As VBRUN.MousePointerConstants)
                mPointer = value
                Cursor = If(value = VBRUN.MousePointerConstants.vbHourglass, Cursors.WaitCursor, Cursors.Default)
            End Set
        End Property

        ' Position and size in twips, as VB6 gave them.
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

        Public Shadows Property Width As Integer
            Get
                Return MyBase.Width * 15
            End Get
            Set(value As Integer)
                MyBase.Width = value \ 15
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

        ''' <summary>VB6 Show: 1 is modal; an MDIChild form shown modeless goes inside the MDI form.</summary>
        Public Shadows Sub Show(Optional Modal As Short = 0, Optional OwnerForm As Object = Nothing)
            If Modal <> 0 Then
                ShowDialog(TryCast(OwnerForm, IWin32Window))
                If mUnloaded AndAlso Not IsDisposed Then Dispose()
                Return
            End If
            If MDIChild AndAlso MdiParent Is Nothing AndAlso VB6MdiForm.Current IsNot Nothing AndAlso Not VB6MdiForm.Current.IsDisposed Then MdiParent = VB6MdiForm.Current
            Visible = True
            Activate()
        End Sub

        Public Sub ZOrder(Optional Position As Short = 0)
            If Position = 0 Then BringToFront() Else SendToBack()
        End Sub

        ''' <summary>Load6: raises Load once, without showing the form.</summary>
        Friend Sub LoadForm()
            OnLoad(EventArgs.Empty)
        End Sub

        ''' <summary>Unload6: QueryUnload, then Unload, then closes unless either cancelled; from those
        ''' events themselves (Unload Me in Form_Unload) it does nothing, as in VB6. A form that unloads
        ''' itself in the Load that showing it raised closes once that Show is done, as VB6 never showed it.
        ''' A form already unloaded stays as it is.</summary>
        Friend Sub UnloadForm()
            If mUnloaded OrElse IsDisposed Then Return
            If Not mLoaded Then
                Dispose()
            ElseIf Not mAsking AndAlso Not AskUnload(1) Then
                If mAbrindo Then
                    mFechaAoAbrir = True
                Else
                    Fecha()
                End If
            End If
        End Sub

        Private Sub Fecha()
            mUnloading = True
            mRecusou = False
            Close()
            ' A close the form's Closing refused keeps it open.
            If Not mRecusou AndAlso Not IsDisposed AndAlso Not Modal Then Dispose()
        End Sub

        Protected Overrides Sub SetVisibleCore(value As Boolean)
            Dim bAbrindo As Boolean = mAbrindo
            mAbrindo = bAbrindo OrElse (value AndAlso Not mLoaded)
            MyBase.SetVisibleCore(value)
            mAbrindo = bAbrindo
            If Not mAbrindo AndAlso mFechaAoAbrir Then mFechaAoAbrir = False : Fecha()
        End Sub

        Private Function AskUnload(mode As Short) As Boolean
            Dim c As Short = 0
            mAsking = True
            Try
                RaiseEvent QueryUnload(c, mode)
                If c = 0 Then RaiseEvent Unload(c)
            Finally
                mAsking = False
            End Try
            Return c <> 0
        End Function

        Protected Overrides Sub OnLoad(e As EventArgs)
            If mLoaded Then Return
            mLoaded = True
            Loaded.Add(Me)
            MyBase.OnLoad(e)
        End Sub

        ''' <summary>Mono's ShowDialog disables every open form, this one too when Load6 opened it first.</summary>
        Protected Overrides Sub OnShown(e As EventArgs)
            If Modal Then Enabled = True
            MyBase.OnShown(e)
        End Sub

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If Not e.Cancel AndAlso Not mUnloading AndAlso mLoaded Then
                ' VB6 UnloadMode for each CloseReason (the X button is 0, code 1, the MDI form closing 4).
                e.Cancel = AskUnload(CShort({1, 2, 4, 0, 3, 5, 2}(e.CloseReason)))
            End If
            mRecusou = e.Cancel
            mUnloading = False
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            mUnloaded = True
            Loaded.Remove(Me)
            MyBase.OnFormClosed(e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Loaded.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim k = CShort(e.KeyCode), s = CShort(CInt(e.Modifiers) >> 16)
            RaiseEvent KeyDown(k, s)
            If k = 0 Then e.Handled = True
        End Sub
    End Class

    Public Class VB6MdiForm
        Inherits VB6Form

        Friend Shared Current As VB6MdiForm

        Public Sub New()
            IsMdiContainer = True
            Current = Me
        End Sub

        ''' <summary>VB6's MDI ActiveForm is the active child form.</summary>
        Public Shadows ReadOnly Property ActiveForm As Form
            Get
                Return ActiveMdiChild
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Twips value of VB6Form.Left. It converts to and from Integer; its default member is the string
    ''' Left(s, n), which is what an unqualified Left(s, n) inside a form means.
    ''' </summary>
    ''' <summary>A VB6 control's twips Width and Height.</summary>
    Public Interface VB6Control
        Property Width As Integer
        Property Height As Integer
    End Interface

End Namespace
