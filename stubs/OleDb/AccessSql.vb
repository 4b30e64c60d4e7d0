' Stand-in for the Access provider (Microsoft.ACE.OLEDB.12.0), which Linux lacks: the program's Access
' SQL is rewritten here for SQLite (Mono.Data.Sqlite), so the SQL written in the program stays as it is.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Rewrites the Access constructs that reach the base: text joined with +, one-argument
    ''' ISNULL, NOW, #m/d/yyyy# dates, multi-table UPDATE, T.COLUMN in SET, TOP n and named
    ''' parameters bound by position. String literals are set aside first and put back unchanged.
    ''' </summary>
    Friend NotInheritable Class AccessSql

        Private Const Debut As Char = ChrW(1)
        Private Const Fin As Char = ChrW(2)
        Private Shared ReadOnly RegexLitteral As New Regex(Debut & "(\d+)" & Fin)

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Replaces each '...' literal by a numbered mark, so that rewriting never touches text.
        ''' </summary>
        Friend Shared Function Masquer(ByVal sql As String, ByVal litteraux As List(Of String)) As String
            Dim sb As New StringBuilder
            Dim i As Integer = 0
            While i < sql.Length
                If sql(i) = "'"c Then
                    Dim j As Integer = i + 1
                    While j < sql.Length
                        If sql(j) = "'"c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then
                                j += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        j += 1
                    End While
                    litteraux.Add(sql.Substring(i, Math.Min(j + 1, sql.Length) - i))
                    sb.Append(Debut).Append(litteraux.Count - 1).Append(Fin)
                    i = j + 1
                Else
                    sb.Append(sql(i))
                    i += 1
                End If
            End While
            Return sb.ToString()
        End Function

        Friend Shared Function Demasquer(ByVal sql As String, ByVal litteraux As List(Of String)) As String
            Return RegexLitteral.Replace(sql, Function(m) litteraux(CInt(m.Groups(1).Value)))
        End Function

        ''' <summary>
        ''' Gives the SQLite text for an Access statement. With parameters, each @name or ? mark
        ''' becomes ? so that values bind in order, as the OleDb provider binds them.
        ''' </summary>
        Friend Shared Function Traduire(ByVal sql As String, ByVal avecParametres As Boolean) As String
            Dim litteraux As New List(Of String)
            Dim s As String = Masquer(sql, litteraux)

            ' #3/5/2024 10:30:00# and #2024-03-05# become ISO text, the form the dates are stored in.
            s = Regex.Replace(s, "#([^#]+)#", Function(m) DateIso(m.Groups(1).Value, litteraux))
            s = Regex.Replace(s, "\bNOW\b(\s*\(\s*\))?", "datetime('now','localtime')", RegexOptions.IgnoreCase)
            s = RemplacerIsNull(s)
            ' + beside a text literal joins text in Access.
            s = Regex.Replace(s, "(?<=" & Debut & "\d+" & Fin & "\s*)\+|\+(?=\s*" & Debut & ")", "||")
            s = s.Replace("&", "||")

            ' TOP n goes to a LIMIT at the end.
            Dim top As Match = Regex.Match(s, "^(\s*SELECT\s+(?:DISTINCT\s+)?)TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If top.Success Then
                s = top.Groups(1).Value & s.Substring(top.Length).TrimEnd().TrimEnd(";"c) & " LIMIT " & top.Groups(2).Value
            End If

            ' UPDATE A, B SET A.c = v WHERE w  ->  UPDATE A SET c = v FROM B WHERE w
            Dim maj As Match = Regex.Match(s, "^\s*UPDATE\s+(\w+)\s*((?:,\s*\w+\s*)*)\s+SET\s+(.*?)(\s+WHERE\s+.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If maj.Success Then
                Dim affectations As String = Regex.Replace(maj.Groups(3).Value, "(^|,)(\s*)\w+\.(\w+\s*=)", "$1$2$3")
                Dim autres As String = maj.Groups(2).Value.Trim().TrimStart(","c).Trim()
                s = "UPDATE " & maj.Groups(1).Value & " SET " & affectations &
                    If(autres = "", "", " FROM " & autres) & maj.Groups(4).Value
            End If

            If avecParametres Then s = Regex.Replace(s, "@\w+", "?")
            Return Demasquer(s, litteraux)
        End Function

        ''' <summary>
        ''' Access's one-argument ISNULL(x) is the test x IS NULL.
        ''' </summary>
        Private Shared Function RemplacerIsNull(ByVal s As String) As String
            Dim m As Match = Regex.Match(s, "\bISNULL\s*\(", RegexOptions.IgnoreCase)
            While m.Success
                Dim profondeur As Integer = 1
                Dim j As Integer = m.Index + m.Length
                Dim virgule As Boolean = False
                While j < s.Length AndAlso profondeur > 0
                    If s(j) = "("c Then profondeur += 1
                    If s(j) = ")"c Then profondeur -= 1
                    If s(j) = ","c AndAlso profondeur = 1 Then virgule = True
                    j += 1
                End While
                If profondeur <> 0 OrElse virgule Then Exit While
                Dim argument As String = s.Substring(m.Index + m.Length, j - 1 - m.Index - m.Length)
                s = s.Substring(0, m.Index) & "((" & argument & ") IS NULL)" & s.Substring(j)
                m = Regex.Match(s, "\bISNULL\s*\(", RegexOptions.IgnoreCase)
            End While
            Return s
        End Function

        Private Shared Function DateIso(ByVal texte As String, ByVal litteraux As List(Of String)) As String
            Dim formats() As String = {"M/d/yyyy", "M/d/yyyy H:m:s", "M/d/yyyy h:m:s tt", "M/d/yyyy H:m",
                                       "yyyy-M-d", "yyyy-M-d H:m:s", "H:m:s"}
            Dim d As Date
            If Not Date.TryParseExact(texte.Trim(), formats, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault, d) Then
                Throw New OleDbException("Syntax error in date in query expression '#" & texte & "#'.", Nothing)
            End If
            If d.Date = Date.MinValue Then d = New Date(1899, 12, 30) + d.TimeOfDay
            litteraux.Add("'" & d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'")
            Return Debut & (litteraux.Count - 1).ToString() & Fin
        End Function

        ''' <summary>
        ''' Top-level items of the first SELECT list (literals masked), or Nothing for other statements.
        ''' </summary>
        Friend Shared Function ElementsSelect(ByVal sql As String) As List(Of String)
            Dim s As String = Masquer(sql, New List(Of String))
            Dim debutListe As Match = Regex.Match(s, "^\s*SELECT\s+(DISTINCT\s+)?", RegexOptions.IgnoreCase)
            If Not debutListe.Success Then Return Nothing
            Dim elements As New List(Of String)
            Dim profondeur As Integer = 0
            Dim courant As New StringBuilder
            For i As Integer = debutListe.Length To s.Length - 1
                Dim c As Char = s(i)
                If profondeur = 0 AndAlso Regex.IsMatch(s.Substring(i), "^\sFROM\b", RegexOptions.IgnoreCase) Then Exit For
                If c = "("c Then profondeur += 1
                If c = ")"c Then profondeur -= 1
                If c = ","c AndAlso profondeur = 0 Then
                    elements.Add(courant.ToString().Trim())
                    courant.Clear()
                Else
                    courant.Append(c)
                End If
            Next
            elements.Add(courant.ToString().Trim().TrimEnd(";"c))
            Return elements
        End Function
    End Class

    ''' <summary>
    ''' LIKE as the OleDb provider reads it: % and _ wildcards, [...] and [!...] character classes
    ''' (so '%[*]%' finds a literal *), without regard to case.
    ''' </summary>
    <SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class AccessLike
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull OrElse args(1) Is Nothing OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
            Dim motif As String = Convert.ToString(args(0), CultureInfo.InvariantCulture)
            Dim modele As New StringBuilder("^")
            Dim i As Integer = 0
            While i < motif.Length
                Dim c As Char = motif(i)
                Dim fermeture As Integer = If(c = "["c, motif.IndexOf("]"c, i + 2), -1)
                If c = "%"c Then
                    modele.Append(".*")
                ElseIf c = "_"c Then
                    modele.Append(".")
                ElseIf fermeture > 0 Then
                    Dim classe As String = motif.Substring(i + 1, fermeture - i - 1)
                    Dim negation As Boolean = classe.StartsWith("!")
                    If negation Then classe = classe.Substring(1)
                    modele.Append(If(negation, "[^", "[")).Append(classe.Replace("\", "\\").Replace("^", "\^").Replace("[", "\[")).Append("]")
                    i = fermeture
                Else
                    modele.Append(Regex.Escape(c.ToString()))
                End If
                i += 1
            End While
            modele.Append("$")
            Dim valeur As String = Convert.ToString(args(1), CultureInfo.InvariantCulture)
            Return If(Regex.IsMatch(valeur, modele.ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline), 1L, 0L)
        End Function
    End Class

End Namespace
