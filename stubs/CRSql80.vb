' Stand-in for CRSql80, the maker's SQL translator, which can't be had here. CR_Traduz turns the
' portable SQL that the program writes into MariaDB's dialect: $[text] is a quoted string, %n an
' integer, #n a decimal (a decimal comma is accepted), @dd/mm/yyyy a date (NULL when no date
' follows), "col IN LIST (a, b,)" an IN list, and the outer-join marker "a = b NULL" or
' "a NULL = b" of a LEFT JOIN ... ON is dropped. Quoted literals the program wrote itself are
' copied as they are.

Namespace CRSql80

    Public Class CRSql
        Private mSqlGerado As String = ""
        Private mMsgErro As String = ""

        ''' <summary>The SQL of the last CR_Traduz: translated when it returned True, as given when not.</summary>
        Public ReadOnly Property CR_SQLGerado As String
            Get
                Return mSqlGerado
            End Get
        End Property

        Public ReadOnly Property CR_MsgErro As String
            Get
                Return mMsgErro
            End Get
        End Property

        Public Function CR_Traduz(ByVal pSql As String, Optional ByVal pLiteral As Object = False) As Boolean
            Dim oSaida As New StringBuilder
            Dim oListas As New Stack(Of Integer) ' parenthesis depth of each open IN LIST
            Dim iNivel As Integer
            Dim bLista As Boolean
            Dim i As Integer
            Dim oMarca As Match

            pSql = "" & pSql
            mSqlGerado = pSql
            mMsgErro = ""
            Do While i < pSql.Length
                Dim c As Char = pSql(i)
                Select Case c
                    Case "'"c
                        Dim f As Integer = i + 1
                        Do
                            f = pSql.IndexOf("'"c, f)
                            If f < 0 Then Return Falha("Texto sem aspas de fechamento na posição " & i + 1 & ".")
                            If f + 1 < pSql.Length AndAlso pSql(f + 1) = "'"c Then f += 2 Else Exit Do
                        Loop
                        oSaida.Append(pSql, i, f - i + 1)
                        i = f + 1
                    Case "$"c
                        Dim f As Integer = pSql.IndexOf("]"c, i)
                        If i + 1 >= pSql.Length OrElse pSql(i + 1) <> "["c OrElse f < 0 Then Return Falha("Marcador de texto $[...] incompleto na posição " & i + 1 & ".")
                        oSaida.Append("'").Append(pSql.Substring(i + 2, f - i - 2).Replace("'", "''")).Append("'")
                        i = f + 1
                    Case "%"c
                        oMarca = Regex.Match(pSql.Substring(i + 1), "^\s*[-+]?\s*\d+")
                        If Not oMarca.Success Then Return Falha("Marcador de inteiro % sem número na posição " & i + 1 & ".")
                        oSaida.Append(oMarca.Value.Replace(" ", ""))
                        i += 1 + oMarca.Length
                    Case "#"c
                        oMarca = Regex.Match(pSql.Substring(i + 1), "^\s*[-+]?\s*\d*([.,]\d+)?([eE][-+]?\d+)?")
                        If Not Regex.IsMatch(oMarca.Value, "\d") Then Return Falha("Marcador de decimal # sem número na posição " & i + 1 & ".")
                        oSaida.Append(oMarca.Value.Replace(" ", "").Replace(",", "."))
                        i += 1 + oMarca.Length
                    Case "@"c
                        ' Blanks may come before the date; an empty date (none follows) is NULL.
                        oMarca = Regex.Match(pSql.Substring(i + 1), "^\s*(\d{1,2}/\d{1,2}/\d{4})?")
                        Dim dData As Date, bData As Boolean = oMarca.Groups(1).Success
                        If If(bData, Not Date.TryParseExact(oMarca.Groups(1).Value, "d/M/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dData), Regex.IsMatch(pSql.Substring(i + 1), "^\s*\d")) Then
                            Return Falha("Marcador de data @ sem data dd/mm/aaaa válida na posição " & i + 1 & ".")
                        End If
                        oSaida.Append(If(bData, "'" & dData.ToString("yyyy-MM-dd") & "'", "NULL"))
                        i += 1 + If(bData, oMarca.Length, 0)
                    Case "("c
                        iNivel += 1
                        If bLista Then oListas.Push(iNivel) : bLista = False
                        oSaida.Append(c)
                        i += 1
                    Case ")"c
                        If oListas.Count > 0 AndAlso oListas.Peek() = iNivel Then
                            oListas.Pop()
                            ' The list is written with a comma after each item; the last one goes.
                            Dim sFim As String = oSaida.ToString().TrimEnd()
                            If sFim.EndsWith(",") Then oSaida.Length = sFim.Length - 1
                        End If
                        iNivel -= 1
                        oSaida.Append(c)
                        i += 1
                    Case Else
                        If Char.IsLetter(c) OrElse c = "_"c Then
                            oMarca = Regex.Match(pSql.Substring(i), "^[A-Za-z_][A-Za-z0-9_]*")
                            Dim sPalavra As String = oMarca.Value
                            If sPalavra.Equals("LIST", StringComparison.OrdinalIgnoreCase) AndAlso Regex.IsMatch(oSaida.ToString(), "\bIN\s*$", RegexOptions.IgnoreCase) Then
                                bLista = True
                            ElseIf sPalavra.Equals("NULL", StringComparison.OrdinalIgnoreCase) AndAlso (Regex.IsMatch(oSaida.ToString(), "=\s*[A-Za-z_][A-Za-z0-9_.]*\s*$") OrElse
                                    Regex.IsMatch(oSaida.ToString(), "[A-Za-z0-9_]\s*$") AndAlso Regex.IsMatch(pSql.Substring(i + 4), "^\s*=")) Then
                                ' "a = b NULL" or "a NULL = b": the outer-join marker; the LEFT JOIN already says it.
                            Else
                                oSaida.Append(sPalavra)
                            End If
                            i += sPalavra.Length
                        Else
                            oSaida.Append(c)
                            i += 1
                        End If
                End Select
            Loop
            mSqlGerado = oSaida.ToString()
            Return True
        End Function

        Private Function Falha(ByVal pMsg As String) As Boolean
            mMsgErro = pMsg
            Return False
        End Function
    End Class

End Namespace
