' Two structures hold a response-table row and a set of four Short pairs with a 16-entry array.
' Each must run InitializeUDT, directly or through New(Boolean), before its fixed string or array
' is used. Clone copies the value and then swaps in cloned reference members.
Imports System.Runtime.InteropServices
Imports VBLibrary

Friend Structure TD_TabRespostas 'Avaliação Interna: Tabela de Respostas
    Implements ICloneable
    Dim NroCol As Short 'número de col da matriz.
    Dim Titulo As VB6FixedString 'Titulo de cada critério a ser avaliado.
    Dim FrqResp As Short 'nro de vezes que foi contabilizada esta resposta
    Dim Percent As Single 'percentual em relação a amostra.

    ''' <summary>
    ''' The Boolean is ignored; structure fields otherwise start as Nothing, so this is how Titulo
    ''' gets created.
    ''' </summary>
    Public Sub New(ByVal dummyArg As Boolean)
        InitializeUDT()
    End Sub

    Public Sub InitializeUDT()
        Titulo = New VB6FixedString(80)
    End Sub

    Public Function Clone() As TD_TabRespostas
        ' Assigning Me copies the value fields, but Titulo still points at the original object
        ' until the next line.
        Dim e As TD_TabRespostas = Me
        e.Titulo = Titulo.Clone()
        Return e
    End Function

    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return Clone()
    End Function
End Structure

Friend Structure Type_Avaliadores
    Implements ICloneable
    Dim Q1 As Short
    Dim qtdQ1 As Short
    Dim Q2 As Short
    Dim qtdQ2 As Short
    Dim Q3 As Short
    Dim qtdQ3 As Short
    Dim Q4 As Short
    Dim qtdQ4 As Short
    ''' <summary>
    ''' ReDim AvalExterno(15) gives indices 0 to 15, matching SizeConst 16.
    ''' </summary>
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> Dim AvalExterno() As Type_AvalExterno

    Public Sub New(ByVal dummyArg As Boolean)
        InitializeUDT()
    End Sub

    Public Sub InitializeUDT()
        ReDim AvalExterno(15)
    End Sub

    Public Function Clone() As Type_Avaliadores
        Dim e As Type_Avaliadores = Me
        e.AvalExterno = VB6Support.CloneArray6(Of Type_AvalExterno)(AvalExterno, False)
        Return e
    End Function

    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return Clone()
    End Function
End Structure
