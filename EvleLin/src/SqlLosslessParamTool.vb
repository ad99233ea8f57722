' Rewrites SQL text into a parameterized template plus a map of the value text it took out, and
' can put those values back. Parse splits a batch with SplitSqlBatch. A lone statement goes to
' ParseSingle, which collapses the text with NormalizeSqlOneLine, cuts it into Token objects with
' Tokenize and walks them by index, copying each token to the template or swapping a value span
' for an @-name through the index helpers below. With several statements, each is parsed alone and
' grouped by template into ParsedAction entries. RestoreFromTemplate substitutes Params back into
' Command, and RestoreExactly returns the stored one-line text.
Imports System.Text
Imports System.Text.RegularExpressions

Public Module SqlLosslessParamTool

    ''' <summary>
    ''' Turns CR, LF and tab into spaces, collapses every run of spaces and trims. Runs inside
    ''' string literals are collapsed too, so OriginalSql and every parameter value hold the
    ''' collapsed text. Empty or whitespace-only input comes back unchanged. Line comments are
    ''' dropped first, as on one line they would run over the clauses after them; literals, quoted
    ''' names and block comments are matched first so a "--" inside them stays.
    ''' </summary>
    Private Function NormalizeSqlOneLine(sql As String) As String
        If String.IsNullOrWhiteSpace(sql) Then Return sql
        Dim s = Regex.Replace(sql, "'(?:[^']|'')*'?|\[[^\]]*\]?|""[^""]*""?|/\*[\s\S]*?(?:\*/|$)|--[^\n]*",
                              Function(m) If(m.Value.StartsWith("--"), "", m.Value))
        s = s.Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
        ' One Replace pass only halves a run, so it loops: six spaces become three, then two, then
        ' one.
        While s.Contains("  ")
            s = s.Replace("  ", " ")
        End While
        Return s.Trim()
    End Function

    ''' <summary>
    ''' Throws ArgumentNullException on Nothing. Two or more statements give a result whose Command
    ''' stays "" and Params empty, with the work held in Actions; otherwise Actions stays Nothing.
    ''' </summary>
    Public Function Parse(sql As String) As ParsedSql
        If sql Is Nothing Then Throw New ArgumentNullException(NameOf(sql))

        Dim statements = SplitSqlBatch(sql)
        ' Count <= 1 also covers "SELECT 1;": the split yields one piece, yet ParseSingle gets the
        ' original text, so its ';' stays in Command.
        If statements Is Nothing OrElse statements.Count <= 1 Then
            Return ParseSingle(sql)
        End If

        Dim parsedStatements As New List(Of ParsedSql)()
        For si As Integer = 0 To statements.Count - 1
            Dim st = (If(statements(si), "")).Trim()
            If st.Length = 0 Then Continue For
            parsedStatements.Add(ParseSingle(st))
        Next

        ' groupOrder records the order in which signatures first appear, and the output loop
        ' follows it rather than the dictionary.
        Dim groups As New Dictionary(Of String, List(Of ParsedSql))(StringComparer.Ordinal)
        Dim groupOrder As New List(Of String)()

        For k As Integer = 0 To parsedStatements.Count - 1
            Dim p = parsedStatements(k)
            ' Templates that differ only in letter case or spacing share a signature, so "UPDATE T
            ' SET a = @a WHERE id = @id" and "update t set a = @a where id = @id" both upper-case
            ' to one key and land in one bucket.
            Dim sig = NormalizeForGroup(p.Command)

            Dim bucket As List(Of ParsedSql) = Nothing
            If Not groups.TryGetValue(sig, bucket) Then
                bucket = New List(Of ParsedSql)()
                groups(sig) = bucket
                groupOrder.Add(sig)
            End If
            bucket.Add(p)
        Next

        ' The batch result keeps the whole batch, collapsed to one line, as OriginalSql; Command
        ' and Params keep their defaults.
        Dim result As New ParsedSql() With {
            .OriginalSql = NormalizeSqlOneLine(sql),
            .Actions = New List(Of ParsedAction)()
        }

        For gi2 As Integer = 0 To groupOrder.Count - 1
            Dim sig = groupOrder(gi2)
            Dim bucket = groups(sig)
            If bucket Is Nothing OrElse bucket.Count = 0 Then Continue For

            Dim action As New ParsedAction()
            ' The action takes its template, letter case included, from the first statement of the
            ' group, ending in ';' since SplitSqlBatch dropped the separators.
            action.Command = EnsureTrailingSemicolon(bucket(0).Command)

            For bi As Integer = 0 To bucket.Count - 1
                ' Each statement gets its own case-insensitive copy of its Params, added in
                ' statement order, so the n-th ParamSets entry pairs with the n-th statement of
                ' the group.
                Dim ps = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                If bucket(bi).Params IsNot Nothing Then
                    For Each kv In bucket(bi).Params
                        ps(kv.Key) = kv.Value
                    Next
                End If
                action.ParamSets.Add(ps)
            Next

            result.Actions.Add(action)
        Next

        Return result
    End Function

    ''' <summary>
    ''' Trailing whitespace is trimmed first, so "X ; " comes back as "X ;" without a second ';';
    ''' Nothing becomes ";".
    ''' </summary>
    Private Function EnsureTrailingSemicolon(s As String) As String
        Dim t = (If(s, "")).TrimEnd()
        If t.EndsWith(";", StringComparison.Ordinal) Then Return t
        Return t & ";"
    End Function

    ''' <summary>
    ''' Builds the grouping key: it trims, turns every whitespace run into one space and upper-cases
    ''' with invariant rules. Literal values are already @-names by now, so only template text is
    ''' compared.
    ''' </summary>
    Private Function NormalizeForGroup(s As String) As String
        Dim t = (If(s, "")).Trim()
        t = Regex.Replace(t, "\s+", " ")
        Return t.ToUpperInvariant()
    End Function

    Private Function ParseSingle(sql As String) As ParsedSql
        If sql Is Nothing Then Throw New ArgumentNullException(NameOf(sql))

        sql = NormalizeSqlOneLine(sql)

        Dim tokens = Tokenize(sql)
        Dim outSql As New StringBuilder(sql.Length + 32)
        Dim parsed As New ParsedSql() With {.OriginalSql = sql}

        ' Returns a name not yet in Params nor written in the text as an @-parameter, both
        ' case-insensitive. "Qty = 1 AND qty = 2" yields Qty and qty_2, and a third one yields Qty_3.
        Dim taken As New HashSet(Of String)(tokens.Where(Function(x) x.Kind = TokenKind.Parameter).Select(Function(x) x.Text.Substring(1)), StringComparer.OrdinalIgnoreCase)
        ' Checked against the live Params, so names bound earlier in this statement also count as
        ' taken.
        Dim isTaken = Function(name As String) parsed.Params.ContainsKey(name) OrElse taken.Contains(name)
        Dim bindParams = Function(baseName As String) As String
                             Dim unique = baseName
                             If isTaken(unique) Then
                                 ' Tries the suffixes _2, _3 and so on. Only if every one up to
                                 ' _99999 is taken does it fall back to a GUID suffix in N format,
                                 ' which is 32 hex digits without dashes.
                                 For n As Integer = 2 To 99999
                                     Dim c = $"{baseName}_{n}"
                                     If Not isTaken(c) Then
                                         unique = c
                                         Exit For
                                     End If
                                 Next
                                 If isTaken(unique) Then
                                     unique = $"{baseName}_{Guid.NewGuid():N}"
                                 End If
                             End If
                             Return unique
                         End Function

        For i As Integer = 0 To tokens.Count - 1
            Dim t = tokens(i)

            ' N counts as a prefix only when the literal follows with no token between, as in
            ' N'abc'; the value keeps the prefix, giving "N'abc'".
            If t.Kind = TokenKind.Identifier AndAlso t.Text.Equals("N", StringComparison.OrdinalIgnoreCase) Then
                If i + 1 < tokens.Count AndAlso tokens(i + 1).Kind = TokenKind.StringLiteral Then
                    ' Names for literals come from the count of Params so far. In "VALUES
                    ' ('a','b')" with no earlier binding they are p1 and p2, but after one column
                    ' binding the next literal is p2.
                    Dim p = bindParams.Invoke("p" & (parsed.Params.Count + 1).ToString())
                    parsed.Params(p) = t.Text & tokens(i + 1).Text
                    outSql.Append("@").Append(p)
                    i += 1
                    Continue For
                End If
            End If

            ' Reached only by literals not consumed as a right-hand side, such as those in a
            ' VALUES list or in "x NOT IN ('a')", where NOT stops x from being bound.
            If t.Kind = TokenKind.StringLiteral Then
                Dim p = bindParams.Invoke("p" & (parsed.Params.Count + 1).ToString())
                parsed.Params(p) = t.Text
                outSql.Append("@").Append(p)
                Continue For
            End If

            ' Keywords, operators, punctuation, digits and existing @-parameters pass through
            ' unchanged.
            If Not IsIdentifier(t) Then
                outSql.Append(t.Text)
                Continue For
            End If

            ' The left side binds only when the next token that is not whitespace or a comment is
            ' an operator, LIKE, IN or BETWEEN; "x IS NULL" and "ORDER BY x" stay as text.
            Dim opIdx = NextSemantic(tokens, i + 1)
            If opIdx = -1 OrElse Not IsOperatorOrPredicateKeyword(tokens(opIdx)) Then
                outSql.Append(t.Text)
                Continue For
            End If

            Dim opTok = tokens(opIdx)
            Dim op = opTok.Text

            ' For "d BETWEEN 1 AND 5 AND x = 2": startIdx is the 1, andIdx the first AND at depth
            ' 0, and rhs2Idx the 5. FindExprEnd from the 5 stops before the second AND, giving
            ' d_From = "1", d_To = "5" and the template "d BETWEEN @d_From AND @d_To".
            If op.Equals("BETWEEN", StringComparison.OrdinalIgnoreCase) Then
                Dim startIdx = NextSemantic(tokens, opIdx + 1)
                If startIdx = -1 Then
                    outSql.Append(t.Text)
                    Continue For
                End If

                Dim andIdx = FindKeywordAtSameParenLevel(tokens, startIdx, "AND")
                If andIdx = -1 Then
                    outSql.Append(t.Text)
                    Continue For
                End If

                Dim rhs2Idx = NextSemantic(tokens, andIdx + 1)
                If rhs2Idx = -1 Then
                    outSql.Append(t.Text)
                    Continue For
                End If

                Dim e1 = FindExprEnd(tokens, startIdx)
                ' The lower bound is cut at the last real token before the AND, even if
                ' FindExprEnd ran further.
                e1 = Math.Min(e1, PreviousSemantic(tokens, andIdx - 1))

                Dim e2 = FindExprEnd(tokens, rhs2Idx)

                ' Base names come from the column text without its brackets or quotes, so [Date]
                ' yields Date_From and Date_To, made unique by bindParams.
                Dim baseName = CleanIdentifier(t)
                Dim pFrom = bindParams.Invoke(baseName & "_From")
                Dim pTo = bindParams.Invoke(baseName & "_To")

                WriteRange(outSql, tokens, i, startIdx - 1)
                parsed.Params(pFrom) = TokensToExactText(tokens, startIdx, e1)
                outSql.Append("@").Append(pFrom)

                WriteRange(outSql, tokens, e1 + 1, rhs2Idx - 1)
                parsed.Params(pTo) = TokensToExactText(tokens, rhs2Idx, e2)
                outSql.Append("@").Append(pTo)

                i = e2
                Continue For
            End If

            If op.Equals("IN", StringComparison.OrdinalIgnoreCase) Then
                Dim rhsIdx = NextSemantic(tokens, opIdx + 1)
                If rhsIdx = -1 Then
                    outSql.Append(t.Text)
                    Continue For
                End If

                ' Only a parenthesised right side binds, and the whole group, parentheses
                ' included, becomes one value: "id IN (1, 2)" gives idList = "(1, 2)" and "id IN
                ' @idList", and a subquery inside is taken whole. Without a matching ')' the
                ' column is written as text and the list's tokens follow one by one.
                If tokens(rhsIdx).Kind = TokenKind.Punctuation AndAlso tokens(rhsIdx).Text = "(" Then
                    Dim closeIdx = FindMatchingParen(tokens, rhsIdx)
                    If closeIdx <> -1 Then
                        Dim baseName = CleanIdentifier(t)
                        Dim pList = bindParams.Invoke(baseName & "List")

                        parsed.Params(pList) = TokensToExactText(tokens, rhsIdx, closeIdx)
                        WriteRange(outSql, tokens, i, rhsIdx - 1)
                        outSql.Append("@").Append(pList)

                        i = closeIdx
                        Continue For
                    End If
                End If

                outSql.Append(t.Text)
                Continue For
            End If

            Dim rhsI = NextSemantic(tokens, opIdx + 1)
            If rhsI = -1 Then
                outSql.Append(t.Text)
                Continue For
            End If

            ' An existing @-parameter on the right leaves the comparison as written; the following
            ' iterations copy the operator and the parameter.
            If tokens(rhsI).Kind = TokenKind.Parameter Then
                outSql.Append(t.Text)
                Continue For
            End If

            ' The value runs to the last real token before a ',', a ';', an unmatched ')' or a
            ' clause keyword at depth 0, so "qty = price * 2 AND" gives qty = "price * 2".
            ' Identifiers inside the value are passed over by the jump and never bound themselves.
            Dim exprEnd = FindExprEnd(tokens, rhsI)
            Dim paramName = bindParams.Invoke(CleanIdentifier(t))

            ' Copies the column, the operator and the spacing between them, so the template keeps
            ' every char outside the value.
            WriteRange(outSql, tokens, i, rhsI - 1)
            ' FindExprEnd already ends on a real token unless it ran to the last token. Trimming
            ' then leaves a trailing space or comment to the template instead of the value.
            exprEnd = TrimTrailingNonSemantic(tokens, rhsI, exprEnd)
            parsed.Params(paramName) = TokensToExactText(tokens, rhsI, exprEnd)
            outSql.Append("@").Append(paramName)

            i = exprEnd
        Next

        parsed.Command = outSql.ToString()
        Return parsed
    End Function

    ''' <summary>
    ''' Returns the stored text, which is the collapsed one-line form and not the raw input; for a
    ''' batch it is the whole collapsed batch. Nothing becomes "".
    ''' </summary>
    Public Function RestoreExactly(parsed As ParsedSql) As String
        If parsed Is Nothing Then Throw New ArgumentNullException(NameOf(parsed))
        Return If(parsed.OriginalSql, "")
    End Function

    ''' <summary>
    ''' Rebuilds SQL by substituting each value for its @-name in Command. A batch result from Parse
    ''' has Command "" and no Params, so it yields "".
    ''' </summary>
    Public Function RestoreFromTemplate(parsed As ParsedSql) As String
        If parsed Is Nothing Then Throw New ArgumentNullException(NameOf(parsed))
        If parsed.Command Is Nothing Then Throw New ArgumentException("Command is null.")
        If parsed.Params Is Nothing Then Throw New ArgumentException("Params is null.")

        Dim sb = parsed.Command
        ' Longest names go first because names may contain '.', which ReplaceParamToken does not
        ' treat as part of a name. Replacing @t before @t.col would hit the front of @t.col.
        For Each key In parsed.Params.Keys.OrderByDescending(Function(k) k.Length)
            sb = ReplaceParamToken(sb, "@" & key, parsed.Params(key))
        Next
        Return sb
    End Function

    ''' <summary>
    ''' Every branch takes the chars from i up to j as one token, so the token texts joined in order
    ''' give back the input exactly; WriteRange and TokensToExactText depend on that. Unterminated
    ''' comments, bracketed names and literals run to the end of the text.
    ''' </summary>
    Private Function Tokenize(sql As String) As List(Of Token)
        Dim tokens As New List(Of Token)(Math.Max(16, sql.Length \ 4))
        Dim i As Integer = 0

        While i < sql.Length
            Dim c = sql(i)

            If Char.IsWhiteSpace(c) Then
                Dim j = i + 1
                While j < sql.Length AndAlso Char.IsWhiteSpace(sql(j))
                    j += 1
                End While
                tokens.Add(New Token(TokenKind.Whitespace, sql.Substring(i, j - i)))
                i = j

            ElseIf c = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                Dim j = i + 2
                While j < sql.Length AndAlso sql(j) <> ControlChars.Lf
                    j += 1
                End While
                tokens.Add(New Token(TokenKind.Comment, sql.Substring(i, j - i)))
                i = j

            ElseIf c = "/"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "*"c Then
                Dim j = i + 2
                While j + 1 < sql.Length AndAlso Not (sql(j) = "*"c AndAlso sql(j + 1) = "/"c)
                    j += 1
                End While
                j = Math.Min(sql.Length, j + 2)
                tokens.Add(New Token(TokenKind.Comment, sql.Substring(i, j - i)))
                i = j

            ElseIf c = "["c Then
                Dim j = i + 1
                While j < sql.Length AndAlso sql(j) <> "]"c
                    j += 1
                End While
                j = Math.Min(sql.Length, j + 1)
                tokens.Add(New Token(TokenKind.BracketIdentifier, sql.Substring(i, j - i)))
                i = j

            ElseIf c = """"c Then
                Dim j = i + 1
                While j < sql.Length AndAlso sql(j) <> """"c
                    j += 1
                End While
                j = Math.Min(sql.Length, j + 1)
                tokens.Add(New Token(TokenKind.QuotedIdentifier, sql.Substring(i, j - i)))
                i = j

            ElseIf c = "'"c Then
                ' A doubled quote inside a literal is kept, and the first single quote alone
                ' closes it, so 'it''s' is one token.
                Dim j = i + 1
                While j < sql.Length
                    If sql(j) = "'"c Then
                        If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then
                            j += 2
                        Else
                            j += 1
                            Exit While
                        End If
                    Else
                        j += 1
                    End If
                End While
                tokens.Add(New Token(TokenKind.StringLiteral, sql.Substring(i, j - i)))
                i = j

            ElseIf c = "@"c Then
                Dim j = i + 1
                While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "$"c)
                    j += 1
                End While
                tokens.Add(New Token(TokenKind.Parameter, sql.Substring(i, j - i)))
                i = j

            Else
                ' Two-char operators are checked before single chars so ">=" is not split into ">"
                ' and "=".
                If i + 1 < sql.Length Then
                    Dim two = sql.Substring(i, 2)
                    If two = ">=" OrElse two = "<=" OrElse two = "<>" OrElse two = "!=" Then
                        tokens.Add(New Token(TokenKind.Operator, two))
                        i += 2
                        Continue While
                    End If
                End If

                Select Case c
                    Case "="c, ">"c, "<"c
                        tokens.Add(New Token(TokenKind.Operator, c.ToString()))
                        i += 1
                    Case "("c, ")"c, ","c, ";"c
                        tokens.Add(New Token(TokenKind.Punctuation, c.ToString()))
                        i += 1
                    Case Else
                        ' Words start with a letter or '_' and may hold '.', so dbo.Orders is one
                        ' token while [dbo].[Orders] is two bracket tokens around an Other '.'.
                        ' Words missing from IsKeyword, such as SELECT or BY, become Identifier
                        ' tokens.
                        If Char.IsLetter(c) OrElse c = "_"c Then
                            Dim j = i + 1
                            While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "."c OrElse sql(j) = "$"c)
                                j += 1
                            End While
                            Dim word = sql.Substring(i, j - i)
                            If IsKeyword(word) Then
                                tokens.Add(New Token(TokenKind.Keyword, word))
                            Else
                                tokens.Add(New Token(TokenKind.Identifier, word))
                            End If
                            i = j
                        Else
                            ' Digits land here one at a time, so 12.5 becomes four Other tokens,
                            ' which FindExprEnd and TokensToExactText span as one value.
                            tokens.Add(New Token(TokenKind.Other, c.ToString()))
                            i += 1
                        End If
                End Select
            End If
        End While

        Return tokens
    End Function

    ''' <summary>
    ''' Case-insensitive. These twenty words become Keyword tokens, which IsIdentifier rejects, so
    ''' none of them is ever bound as a column.
    ''' </summary>
    Private Function IsKeyword(w As String) As Boolean
        Return w.Equals("AND", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("OR", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("IN", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("BETWEEN", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("LIKE", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("IS", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("NOT", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("NULL", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("VALUES", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("WHERE", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("ORDER", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("GROUP", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("HAVING", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("UNION", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("EXCEPT", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("INTERSECT", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("JOIN", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("ON", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("FROM", StringComparison.OrdinalIgnoreCase) OrElse
        w.Equals("SET", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Returns the index of the first token at or after start that is not whitespace or a comment,
    ''' or -1 past the end.
    ''' </summary>
    Private Function NextSemantic(tokens As List(Of Token), start As Integer) As Integer
        For i = start To tokens.Count - 1
            Select Case tokens(i).Kind
                Case TokenKind.Whitespace, TokenKind.Comment
                    Continue For
                Case Else
                    Return i
            End Select
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Mirror of NextSemantic going backward. It returns -1 if only trivia lies before start, and
    ''' also for start = -1, where the loop does not run.
    ''' </summary>
    Private Function PreviousSemantic(tokens As List(Of Token), start As Integer) As Integer
        For i = start To 0 Step -1
            Select Case tokens(i).Kind
                Case TokenKind.Whitespace, TokenKind.Comment
                    Continue For
                Case Else
                    Return i
            End Select
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Appends tokens start through end inclusive; end is clamped to the last token, and an empty
    ''' or negative range writes nothing.
    ''' </summary>
    Private Sub WriteRange(sb As StringBuilder, tokens As List(Of Token), start As Integer, [end] As Integer)
        If start < 0 OrElse [end] < start Then Return
        If [end] >= tokens.Count Then [end] = tokens.Count - 1
        For i = start To [end]
            sb.Append(tokens(i).Text)
        Next
    End Sub

    ''' <summary>
    ''' Same range rules as WriteRange, returning the joined text, which is "" for an empty range.
    ''' </summary>
    Private Function TokensToExactText(tokens As List(Of Token), start As Integer, [end] As Integer) As String
        If start < 0 OrElse [end] < start Then Return ""
        If [end] >= tokens.Count Then [end] = tokens.Count - 1
        Dim sb As New StringBuilder()
        For i = start To [end]
            sb.Append(tokens(i).Text)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Steps end back over whitespace and comments but not below start, so it returns start - 1
    ''' when the range holds only trivia.
    ''' </summary>
    Private Function TrimTrailingNonSemantic(tokens As List(Of Token), start As Integer, [end] As Integer) As Integer
        Dim e = [end]
        While e >= start AndAlso (tokens(e).Kind = TokenKind.Whitespace OrElse tokens(e).Kind = TokenKind.Comment)
            e -= 1
        End While
        Return e
    End Function

    ''' <summary>
    ''' Depth is counted from start and never drops below zero, so a ')' with no '(' after start
    ''' leaves it at zero. Matching goes by token kind, so an AND inside a literal is never found.
    ''' </summary>
    Private Function FindKeywordAtSameParenLevel(tokens As List(Of Token), start As Integer, keyword As String) As Integer
        Dim depth As Integer = 0
        For i = start To tokens.Count - 1
            Dim t = tokens(i)
            If t.Kind = TokenKind.StringLiteral Then Continue For
            If t.Kind = TokenKind.Punctuation Then
                If t.Text = "(" Then
                    depth += 1
                ElseIf t.Text = ")" Then
                    depth = Math.Max(0, depth - 1)
                End If
            End If
            If depth = 0 AndAlso t.Kind = TokenKind.Keyword AndAlso t.Text.Equals(keyword, StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' openParenIndex must point at '(' so depth is 1 after the first step. It returns the ')' that
    ''' brings depth back to 0, or -1 when the text ends first.
    ''' </summary>
    Private Function FindMatchingParen(tokens As List(Of Token), openParenIndex As Integer) As Integer
        Dim depth As Integer = 0
        For i = openParenIndex To tokens.Count - 1
            Dim t = tokens(i)
            If t.Kind = TokenKind.StringLiteral Then Continue For
            If t.Kind = TokenKind.Punctuation Then
                If t.Text = "(" Then
                    depth += 1
                ElseIf t.Text = ")" Then
                    depth -= 1
                    If depth = 0 Then Return i
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Scans from the value's first token and returns the last non-trivia token before the first
    ''' stopper at depth 0: a ',', a ';', a ')' with no '(' opened in the value, or one of the
    ''' listed clause keywords. With no stopper it returns the last token.
    ''' </summary>
    Private Function FindExprEnd(tokens As List(Of Token), rhsStart As Integer) As Integer
        Dim depth As Integer = 0
        For i = rhsStart To tokens.Count - 1
            Dim t = tokens(i)
            If t.Kind = TokenKind.StringLiteral Then Continue For
            If t.Kind = TokenKind.Punctuation Then
                If t.Text = "(" Then
                    depth += 1
                    Continue For
                ElseIf t.Text = ")" Then
                    ' This ')' closes a group opened before the value, so in "(a = 1 OR b = 2)"
                    ' the value of a is "1".
                    If depth = 0 Then Return PreviousSemantic(tokens, i - 1)
                    depth -= 1
                    Continue For
                ElseIf depth = 0 AndAlso (t.Text = "," OrElse t.Text = ";") Then
                    Return PreviousSemantic(tokens, i - 1)
                End If
            End If
            If depth = 0 AndAlso t.Kind = TokenKind.Keyword Then
                If t.Text.Equals("AND", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("OR", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("WHERE", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("ORDER", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("GROUP", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("HAVING", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("UNION", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("EXCEPT", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("INTERSECT", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("JOIN", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("ON", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("FROM", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("SET", StringComparison.OrdinalIgnoreCase) OrElse
                   t.Text.Equals("VALUES", StringComparison.OrdinalIgnoreCase) Then
                    Return PreviousSemantic(tokens, i - 1)
                End If
            End If
        Next
        Return tokens.Count - 1
    End Function

    Private Function ReplaceParamToken(input As String, token As String, replacement As String) As String
        Dim sb As New StringBuilder(input.Length + 64)
        Dim i As Integer = 0

        While i < input.Length

            Dim idx = input.IndexOf(token, i, StringComparison.OrdinalIgnoreCase)
            If idx < 0 Then
                sb.Append(input, i, input.Length - i)
                Exit While
            End If

            sb.Append(input, i, idx - i)

            Dim leftOk = (idx = 0) OrElse Not (IsIdentChar(input(idx - 1)))
            Dim after = idx + token.Length
            Dim rightOk = (after >= input.Length) OrElse Not (IsIdentChar(input(after)))

            If leftOk AndAlso rightOk Then
                sb.Append(replacement)
                i = idx + token.Length
            Else

                sb.Append(input(idx))
                i = idx + 1
            End If
        End While

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Name chars for the boundary checks; '.' is not one.
    ''' </summary>
    Private Function IsIdentChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "$"c
    End Function

    Private Function IsIdentifier(t As Token) As Boolean
        Return t.Kind = TokenKind.Identifier OrElse t.Kind = TokenKind.BracketIdentifier OrElse t.Kind = TokenKind.QuotedIdentifier
    End Function

    ''' <summary>
    ''' Strips the outer pair of a bracketed or double-quoted token to form a parameter base name;
    ''' other tokens keep their text, dots included.
    ''' </summary>
    Private Function CleanIdentifier(t As Token) As String
        Dim s = t.Text
        If t.Kind = TokenKind.BracketIdentifier AndAlso s.Length >= 2 Then Return s.Substring(1, s.Length - 2)
        If t.Kind = TokenKind.QuotedIdentifier AndAlso s.Length >= 2 Then Return s.Substring(1, s.Length - 2)
        Return s
    End Function

    ''' <summary>
    ''' Any Operator token counts: =, &lt;, &gt;, &lt;=, &gt;=, &lt;&gt; and !=. Of the keywords
    ''' only LIKE, IN and BETWEEN count, so NOT IN does not.
    ''' </summary>
    Private Function IsOperatorOrPredicateKeyword(t As Token) As Boolean
        If t.Kind = TokenKind.Operator Then Return True
        If t.Kind <> TokenKind.Keyword Then Return False
        Return t.Text.Equals("LIKE", StringComparison.OrdinalIgnoreCase) OrElse
               t.Text.Equals("IN", StringComparison.OrdinalIgnoreCase) OrElse
               t.Text.Equals("BETWEEN", StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function SplitSqlBatch(sqlBatch As String) As List(Of String)
        Dim result As New List(Of String)()
        If sqlBatch Is Nothing Then Return result

        Dim s = sqlBatch
        Dim sb As New StringBuilder()
        Dim i As Integer = 0
        Dim inStr As Boolean = False
        Dim inLineComment As Boolean = False
        Dim inBlockComment As Boolean = False

        While i < s.Length
            Dim c = s(i)

            If inLineComment Then
                sb.Append(c)
                ' A line comment ends after the first CR or LF, which is kept in the piece.
                If c = ControlChars.Lf OrElse c = ControlChars.Cr Then
                    inLineComment = False
                End If
                i += 1
                Continue While
            End If

            If inBlockComment Then
                sb.Append(c)
                If c = "*"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "/"c Then
                    sb.Append("/"c)
                    i += 2
                    inBlockComment = False
                    Continue While
                End If
                i += 1
                Continue While
            End If

            ' Comment openers are recognised only outside literals, so the -- in 'a--b' stays
            ' literal text.
            If Not inStr Then
                If c = "-"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "-"c Then
                    sb.Append("-"c).Append("-"c)
                    i += 2
                    inLineComment = True
                    Continue While
                End If
                If c = "/"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "*"c Then
                    sb.Append("/"c).Append("*"c)
                    i += 2
                    inBlockComment = True
                    Continue While
                End If
            End If

            If c = "'"c Then
                sb.Append(c)
                If inStr Then
                    ' A doubled quote is copied whole and the literal stays open.
                    If i + 1 < s.Length AndAlso s(i + 1) = "'"c Then
                        sb.Append("'"c)
                        i += 2
                        Continue While
                    Else
                        inStr = False
                    End If
                Else
                    inStr = True
                End If
                i += 1
                Continue While
            End If

            If c = ";"c AndAlso Not inStr Then
                Dim cur = sb.ToString().Trim()
                If cur.Length > 0 Then result.Add(cur)
                sb.Length = 0
                i += 1
                Continue While
            End If

            sb.Append(c)
            i += 1
        End While

        Dim tail = sb.ToString().Trim()
        If tail.Length > 0 Then result.Add(tail)

        Return result
    End Function

    ''' <summary>
    ''' Holds one parse result. For a single statement, Command and Params carry the template and
    ''' values and Actions is Nothing; for a batch, Actions carries them.
    ''' </summary>
    Public NotInheritable Class ParsedSql
        Public Property Command As String = ""
        ''' <summary>
        ''' Keys compare without case, matching the case-insensitive name checks in bindParams.
        ''' </summary>
        Public Property Params As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Property OriginalSql As String = ""
        Public Property Actions As List(Of ParsedAction) = Nothing

        Public ReadOnly Property IsBatch As Boolean
            Get
                ' For results from Parse, this is true only for batches of two or more statements.
                Return Actions IsNot Nothing AndAlso Actions.Count > 0
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Holds one distinct template shared by statements of a batch, with one value map per
    ''' statement in batch order.
    ''' </summary>
    Public Class ParsedAction
        Public Property Command As String = ""
        Public Property ParamSets As New List(Of Dictionary(Of String, String))
    End Class

    Private NotInheritable Class Token
        Public Sub New(kind As TokenKind, text As String)
            Me.Kind = kind
            Me.Text = text
        End Sub
        Public ReadOnly Property Kind As TokenKind
        Public ReadOnly Property Text As String
    End Class

    Private Enum TokenKind
        Identifier
        BracketIdentifier
        QuotedIdentifier
        Keyword
        [Operator]
        Parameter
        StringLiteral
        Whitespace
        Comment
        Punctuation
        ''' <summary>
        ''' Holds single chars that no other branch claims, such as digits, '.', '*' or '+'.
        ''' </summary>
        Other
    End Enum

End Module
