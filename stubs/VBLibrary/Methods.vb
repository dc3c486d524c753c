' Stands in for the VBLibrary VB6 runtime: the VB6 functions and globals (VB6Methods, VB6VariantMethods,
' VB6ArrayMethods, VB6FileMethods, VB6SpecialMethods, VB6Support; App6, Screen6, Forms6), with VB6's
' behaviour on .NET. Dates and numbers are read and written in the current culture, as VB6 used the
' system's locale.

Namespace VBLibrary

    Public Module VB6Methods
        Public Const vbDefault As VBRUN.MousePointerConstants = VBRUN.MousePointerConstants.vbDefault
        Public Const vbHourglass As VBRUN.MousePointerConstants = VBRUN.MousePointerConstants.vbHourglass
        Public Const vbUnchecked As VBRUN.CheckBoxConstants = VBRUN.CheckBoxConstants.vbUnchecked
        Public Const vbKeyReturn As Short = 13

        Public ReadOnly App6 As New VB6App
        Public ReadOnly Screen6 As New VB6Screen

        ''' <summary>The loaded forms, the MDI form included.</summary>
        Public ReadOnly Property Forms6 As List(Of VB6Form)
            Get
                Return New List(Of VB6Form)(VB6Form.Loaded)
            End Get
        End Property

        ''' <summary>ADO's command type, as the program names it for Connection.Execute.</summary>
        Public Class [Option]
            Public Enum CmdExecuteOption
                adCmdText = 1
            End Enum
        End Class

        ''' <summary>Shows a message box (buttons, icon and default button as VB6's MsgBox numbers) and gives the answer.</summary>
        Public Function MsgBox6(Prompt As Object, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional Title As Object = Nothing) As MsgBoxResult
            Return CType(MessageBox.Show(CStr(Prompt), If(Title Is Nothing, Application.ProductName, CStr(Title)),
                CType(Buttons And 7, MessageBoxButtons), CType(Buttons And &H70, MessageBoxIcon), CType(Buttons And &H300, MessageBoxDefaultButton)), MsgBoxResult)
        End Function

        Public Sub Load6(Form As VB6Form)
            Form.LoadForm()
        End Sub

        Public Sub Unload6(Form As VB6Form)
            Form.UnloadForm()
        End Sub

        Public Sub DoEvents6()
            Application.DoEvents()
        End Sub

        ''' <summary>Length of a string; for a structure, its size in bytes.</summary>
        Public Function Len6(Expression As Object) As Integer
            If Expression Is Nothing Then Return 0
            If TypeOf Expression Is ValueType AndAlso Type.GetTypeCode(Expression.GetType()) = TypeCode.Object Then Return Marshal.SizeOf(Expression)
            Return CStr(Expression).Length
        End Function

        Public Function IsDate6(Expression As Object) As Boolean
            Dim d As Date
            Return TypeOf Expression Is Date OrElse (TypeOf Expression Is String AndAlso Date.TryParse(CStr(Expression), CultureInfo.CurrentCulture, DateTimeStyles.None, d))
        End Function

        Public Function IsNumeric6(Expression As Object) As Boolean
            Dim d As Double
            If Expression Is Nothing OrElse TypeOf Expression Is Boolean Then Return True
            If TypeOf Expression Is String OrElse TypeOf Expression Is Char Then Return Double.TryParse(CStr(Expression), NumberStyles.Any, CultureInfo.CurrentCulture, d)
            Return TypeOf Expression IsNot DBNull AndAlso TypeOf Expression IsNot Date AndAlso Type.GetTypeCode(Expression.GetType()) <> TypeCode.Object
        End Function

        Public Function String6(Number As Integer, Character As Object) As String
            Return New String(If(TypeOf Character Is String, CStr(Character)(0), ChrW(CInt(Character))), Number)
        End Function

        ''' <summary>
        ''' VB6 Format. A format with date parts (d m y h n s) formats a date (mm is the month unless it
        ''' follows an hour or precedes seconds); other formats are numeric ones, the same in .NET.
        ''' </summary>
        Public Function Format6(Expression As Object, Optional Style As String = "", Optional DayOfWeek As Object = Nothing, Optional WeekOfYear As Object = Nothing) As String
            If Expression Is Nothing OrElse IsDBNull(Expression) Then Return ""
            Dim s = If(Style, "")
            Dim isDateStyle = s.IndexOfAny("dDmMyYhHnNsS".ToCharArray()) >= 0
            Dim num = Not TypeOf Expression Is Date AndAlso IsNumeric6(Expression)
            If s = "" Then Return If(num, CDbl(Expression).ToString(), If(TypeOf Expression Is Date, CDate6(Expression).ToString(), CStr(Expression)))
            If Not isDateStyle Then Return If(num, CDbl(Expression).ToString(s), CStr(Expression))
            If Not (TypeOf Expression Is Date OrElse num OrElse IsDate6(Expression)) Then Return CStr(Expression)
            Dim d = If(num, Date.FromOADate(CDbl(Expression)), CDate6(Expression))
            Dim b As New StringBuilder, t = s.ToLowerInvariant(), i = 0, lastHour = False
            Do While i < t.Length
                Dim ch = t(i), n = 1
                Do While i + n < t.Length AndAlso t(i + n) = ch
                    n += 1
                Loop
                Dim run = New String(ch, n)
                Select Case ch
                    Case "d"c, "y"c, "s"c
                        b.Append(run)
                    Case "h"c
                        b.Append(run.ToUpperInvariant())
                    Case "n"c
                        b.Append(New String("m"c, n))
                    Case "m"c
                        Dim rest = t.Substring(i + n).TrimStart(":"c, " "c)
                        b.Append(If(lastHour OrElse rest.StartsWith("s"), run, run.ToUpperInvariant()))
                    Case Else
                        b.Append(If(Char.IsLetterOrDigit(ch), String.Concat(run.Select(Function(c) "\" & c)), run))
                End Select
                If ch <> ":"c AndAlso ch <> " "c Then lastHour = (ch = "h"c)
                i += n
            Loop
            Dim f = b.ToString()
            Return d.ToString(If(f.Length = 1, "%" & f, f), CultureInfo.CurrentCulture)
        End Function

        ''' <summary>No file gives the empty picture (Nothing).</summary>
        Public Function LoadPicture6(Optional FileName As Object = Nothing, Optional Size As Object = Nothing, Optional ColorDepth As Object = Nothing, Optional X As Object = Nothing, Optional Y As Object = Nothing) As Image
            Return If(FileName Is Nothing OrElse CStr(FileName) = "", Nothing, Image.FromFile(CStr(FileName)))
        End Function

        ''' <summary>VB6 Split: an empty string gives an empty array.</summary>
        Public Function Split6(Expression As String, Optional Delimiter As String = " ") As String()
            Return If(String.IsNullOrEmpty(Expression), New String() {}, Expression.Split(New String() {Delimiter}, StringSplitOptions.None))
        End Function

        ''' <summary>The file's name if it exists, else "".</summary>
        Public Function Dir6(PathName As String) As String
            Return If(File.Exists(PathName), Path.GetFileName(PathName), "")
        End Function

        Public Function Round6(Number As Object, Optional NumDigitsAfterDecimal As Integer = 0) As Double
            Return Math.Round(CDbl(Number), NumDigitsAfterDecimal)
        End Function
    End Module

    ''' <summary>VB6 String * n: Value is always n characters, padded with spaces or cut.</summary>
    Public Class VB6FixedString
        Private ReadOnly mLength As Integer
        Private mValue As String

        Public Sub New(Length As Integer)
            mLength = Length
            Value = ""
        End Sub

        Public Property Value As String
            Get
                Return mValue
            End Get
            Set(v As String)
                mValue = Strings.Left(If(v, "") & Space(mLength), mLength)
            End Set
        End Property

        Public Function Clone() As VB6FixedString
            Return New VB6FixedString(mLength) With {.Value = mValue}
        End Function
    End Class

    Public Class VB6App
        Private mLock As FileStream, mPrev As Boolean?
        Public Property HelpFile As String = ""

        ''' <summary>True when another copy of the program, from the same folder, holds its lock file
        ''' (taken on first read).</summary>
        Public ReadOnly Property PrevInstance As Boolean
            Get
                If mPrev Is Nothing Then
                    Dim sNome As String = Application.ProductName & "_" & AppDomain.CurrentDomain.BaseDirectory.GetHashCode().ToString("X8")
                    mLock = New FileStream(Path.Combine(Path.GetTempPath(), sNome & ".lock"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
                    Try
                        mLock.Lock(0, 1)
                        mPrev = False
                    Catch ex As IOException
                        mPrev = True
                    End Try
                End If
                Return mPrev.Value
            End Get
        End Property
    End Class

    Public Class VB6Screen
        Private mPointer As VBRUN.MousePointerConstants

        ''' <summary>The pointer over the whole program (hourglass or default).</summary>
        Public Property MousePointer As VBRUN.MousePointerConstants
            Get
                Return mPointer
            End Get
            Set(value As VBRUN.MousePointerConstants)
                mPointer = value
                Application.UseWaitCursor = value = VBRUN.MousePointerConstants.vbHourglass
            End Set
        End Property
    End Class

    Public Module VB6VariantMethods
        Public ReadOnly Property Null6 As Object
            Get
                Return DBNull.Value
            End Get
        End Property

        ''' <summary>A date, or a date string in the current culture, or an OLE date number.</summary>
        Public Function CDate6(Expression As Object) As Date
            If TypeOf Expression Is String Then Return Date.Parse(CStr(Expression), CultureInfo.CurrentCulture)
            If TypeOf Expression Is Date Then Return CDate(Expression)
            Return Date.FromOADate(CDbl(Expression))
        End Function

        Public Function DateAdd6(Interval As String, Number As Double, DateValue As Object) As Date
            Return DateAdd(Interval, Number, CDate6(DateValue))
        End Function

        Public Function DateDiff6(Interval As String, Date1 As Object, Date2 As Object, Optional DayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday, Optional WeekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As Long
            Return DateDiff(Interval, CDate6(Date1), CDate6(Date2), DayOfWeek, WeekOfYear)
        End Function

        Public Function Chr6(CharCode As Integer) As String
            Return ChrW(CharCode)
        End Function

        Public Function IsMissing6(Argument As Object) As Boolean
            Return TypeOf Argument Is Reflection.Missing
        End Function
    End Module

    Public Module VB6ArrayMethods
        Public Function UBound6(Arr As Array, Optional Rank As Integer = 1) As Integer
            Return UBound(Arr, Rank)
        End Function

        ''' <summary>ReDim without Preserve: new elements, structures set up by their InitializeUDT.</summary>
        Public Sub Redim6(Of T)(ByRef Arr As T(), Lower As Integer, Upper As Integer)
            Arr = New T(Upper) {}
            Dim init = GetType(T).GetMethod("InitializeUDT", Type.EmptyTypes)
            If init Is Nothing Then Return
            ' Called on each element in place (a boxed copy would be set up and thrown away).
            Dim d = CType([Delegate].CreateDelegate(GetType(IniciaUDT(Of T)), init), IniciaUDT(Of T))
            For i = 0 To Upper
                d(Arr(i))
            Next
        End Sub

        Private Delegate Sub IniciaUDT(Of T)(ByRef pItem As T)

        Public Sub Erase6(Of T)(ByRef Arr As T)
            Arr = Nothing
        End Sub
    End Module

    Public Module VB6FileMethods
        Public Function FreeFile6() As Integer
            Return FreeFile()
        End Function

        Public Sub FileOpen6(FileNumber As Integer, FileName As String, Mode As OpenMode)
            FileOpen(FileNumber, FileName, Mode)
        End Sub

        Public Function FileLineInput6(FileNumber As Integer) As String
            Return LineInput(FileNumber)
        End Function

        Public Function EOF6(FileNumber As Integer) As Boolean
            Return EOF(FileNumber)
        End Function

        Public Sub FileClose6(FileNumber As Integer)
            FileClose(FileNumber)
        End Sub
    End Module

    Public Module VB6SpecialMethods
        ''' <summary>A copy of the value, to pass an expression where a ByRef argument is taken.</summary>
        Public Function ByVal6(Of T)(Value As T) As T
            Return Value
        End Function
    End Module

    Public Module VB6Support
        Public Function FromOleColor6(OleColor As Integer) As Color
            Return ColorTranslator.FromOle(OleColor)
        End Function

        Public Function DateToDouble6(Value As Date) As Double
            Return Value.ToOADate()
        End Function

        Public Function CloneArray6(Of T)(Arr As T(), Deep As Boolean) As T()
            Return If(Arr Is Nothing, Nothing, CType(Arr.Clone(), T()))
        End Function
    End Module

End Namespace

Namespace VBLibrary.News
    ''' <summary>The time of the last keyboard or mouse input of this program, as Windows' GetLastInputInfo gives it.</summary>
    Public Structure LASTINPUTINFO
        Public cbSize As Integer
        Public dwTime As Integer
    End Structure

    Public Module InputInfo
        Private mLast As Integer = Environment.TickCount
        Private mWatching As Boolean

        Private Class Watcher
            Implements IMessageFilter

            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                ' Key and mouse-button messages (WM_KEYDOWN..WM_CHAR, WM_LBUTTONDOWN..WM_MBUTTONDBLCLK).
                If (m.Msg >= &H100 AndAlso m.Msg <= &H102) OrElse (m.Msg >= &H201 AndAlso m.Msg <= &H209) Then mLast = Environment.TickCount
                Return False
            End Function
        End Class

        Public Function GetTickCount() As Integer
            Return Environment.TickCount
        End Function

        Public Function GetLastInputInfo(ByRef plii As LASTINPUTINFO) As Boolean
            If Not mWatching Then
                Application.AddMessageFilter(New Watcher)
                mWatching = True
            End If
            plii.dwTime = mLast
            Return True
        End Function
    End Module
End Namespace

Namespace VisualBasic6_Support
    Public Module Support6
        ''' <summary>The loaded forms (VBLibrary's Forms6), read by index from 0.</summary>
        Public ReadOnly Property Forms6 As List(Of VBLibrary.VB6Form)
            Get
                Return VBLibrary.VB6Methods.Forms6
            End Get
        End Property
    End Module

    ''' <summary>Imported by the program; nothing of it is used.</summary>
    Public Class PrinterHelper
    End Class
End Namespace
