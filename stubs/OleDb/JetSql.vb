' Part of the System.Data.OleDb (Jet 4) stand-in: translates the Jet SQL the program sends into SQLite,
' and types the results as Jet does (Long as Int32, Yes/No as Boolean, Date/Time as DateTime, Text sizes).
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace OleDb

    Friend Module JetSql
        Private Const IC As RegexOptions = RegexOptions.IgnoreCase
        Private ReadOnly IsoDate As New Regex("^\d{4}-\d\d-\d\d( \d\d:\d\d:\d\d)?$")

        ''' <summary>Dates are stored as 'yyyy-MM-dd', or 'yyyy-MM-dd HH:mm:ss' when they have a time, so text order is date order.</summary>
        Function Canon(d As DateTime) As String
            Return d.ToString(If(d.TimeOfDay = TimeSpan.Zero, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Parameter values as stored: dates in canonical text, booleans as 1/0.</summary>
        Function ToSqlite(v As Object) As Object
            If TypeOf v Is DateTime Then Return Canon(CDate(v))
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            Return If(v, DBNull.Value)
        End Function

        ''' <summary>Jet SQL to SQLite; names receives one parameter name per ? marker, in order.</summary>
        Function Translate(sql As String, names As List(Of String)) As String
            Dim lits As New List(Of String)
            Dim keep = Function(lit As String) As String
                           lits.Add(Regex.Replace(lit, "^'(\d{4}-\d\d-\d\d) 00:00:00'$", "'$1'"))
                           Return ChrW(1) & (lits.Count - 1) & ChrW(1)
                       End Function
            Dim dateLit = Function(text As String) keep("'" & Canon(DateTime.Parse(text, CultureInfo.InvariantCulture)) & "'")
            ' string literals are set aside first, so nothing below touches their content
            Dim s = Regex.Replace(sql, "'(?:[^']|'')*'", Function(m) keep(m.Value))
            ' #date# - expr (days between), then the other #date# literals
            s = Regex.Replace(s, "#([^#]+)#\s*-\s*(max\s*\([^()]*\)|[A-Za-z_][\w.]*)",
                              Function(m) "(julianday(" & dateLit(m.Groups(1).Value) & ") - julianday(" & m.Groups(2).Value & "))")
            s = Regex.Replace(s, "#([^#]+)#", Function(m) dateLit(m.Groups(1).Value))
            ' SELECT TOP n → LIMIT n
            Dim limit = ""
            s = Regex.Replace(s, "^(\s*select\s+(?:distinct\s+)?)top\s+(\d+)\s+",
                              Function(m)
                                  limit = " limit " & m.Groups(2).Value
                                  Return m.Groups(1).Value
                              End Function, IC)
            If limit <> "" Then s = s.TrimEnd().TrimEnd(";"c) & limit
            s = Regex.Replace(s, "@@identity", "last_insert_rowid()", IC)
            s = Regex.Replace(s, "\bucase\s*\(", "upper(", IC)
            ' datediff('m', a, b): whole months from a to b
            s = Regex.Replace(s, "\bdatediff\s*\(\s*\x01\d+\x01\s*,\s*([^,()]+?)\s*,\s*([^,()]+?)\s*\)",
                              "((strftime('%Y',$2)-strftime('%Y',$1))*12+strftime('%m',$2)-strftime('%m',$1))", IC)
            s = Regex.Replace(s, "\b(year|month)\s*\(([^()]*)\)",
                              Function(m) "cast(strftime('%" & If(m.Groups(1).Value.ToLower = "year", "Y", "m") & "'," & m.Groups(2).Value & ") as integer)", IC)
            ' date column + n days
            s = Regex.Replace(s, "\b(\w*date)\s*\+\s*(\d+)\b", "date($1, '$2 days')", IC)
            ' + next to a string literal concatenates
            s = Regex.Replace(s, "\s*\+\s*(?=\x01)|(?<=\x01)\s*\+\s*", " || ")
            ' DEFAULT is a keyword in SQLite, Jet takes it as a column name
            s = Regex.Replace(s, "(?<![\[\w])default(?=\s+from\b)", "[DEFAULT]", IC)
            If Regex.IsMatch(s, "^\s*(create|alter)\s+table\b", IC) Then s = JetDdl(s)
            s = Regex.Replace(s, "\?", Function(m)
                                           names.Add("@p" & names.Count)
                                           Return names(names.Count - 1)
                                       End Function)
            Return Regex.Replace(s, "\x01(\d+)\x01", Function(m) lits(CInt(m.Groups(1).Value)))
        End Function

        ''' <summary>Jet DDL: one ADD COLUMN per column, YESNO, Memo, and Text keys compared without case.</summary>
        Private Function JetDdl(s As String) As String
            Dim m = Regex.Match(s, "^\s*alter\s+table\s+(\S+)\s+add\s+(?:column\s+)?(.*)$", IC Or RegexOptions.Singleline)
            If m.Success Then
                s = String.Join("; ", m.Groups(2).Value.Split(","c).Select(
                    Function(c) "alter table " & m.Groups(1).Value & " add column " & Regex.Replace(c.Trim, "^column\s+", "", IC)))
            End If
            s = Regex.Replace(s, "\byesno\b", "BOOLEAN NOT NULL DEFAULT 0", IC)
            s = Regex.Replace(s, "\bmemo\b", "TEXT", IC)
            Return Regex.Replace(s, "\btext\s*\((\d+)\)", "TEXT($1) COLLATE NOCASE", IC)
        End Function

        ''' <summary>Reads the whole result into a table typed as Jet would: Int64 that fits becomes Int32,
        ''' an expression of dates stays a date, Text(n) columns carry MaxLength n.</summary>
        Function ReadAll(r As SqliteDataReader) As DataTable
            Dim dt As New DataTable
            Dim rows As New List(Of Object())
            While r.Read()
                Dim a(r.FieldCount - 1) As Object
                r.GetValues(a)
                rows.Add(a)
            End While
            For i = 0 To r.FieldCount - 1
                Dim k = i
                Dim decl = If(r.GetDataTypeName(i), "")
                Dim vals = rows.Select(Function(a) a(k)).Where(Function(v) v IsNot Nothing AndAlso Not IsDBNull(v)).ToList()
                Dim t = If(decl = "" AndAlso vals.Count > 0, vals(0).GetType(), r.GetFieldType(i))
                If t Is GetType(Long) AndAlso vals.All(Function(v) TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue) Then t = GetType(Integer)
                If decl = "" AndAlso vals.Count > 0 AndAlso vals.All(Function(v) TypeOf v Is String AndAlso IsoDate.IsMatch(CStr(v))) Then t = GetType(DateTime)
                Dim name = r.GetName(i), n = 0
                While dt.Columns.Contains(name)
                    n += 1
                    name = r.GetName(i) & n
                End While
                Dim col = dt.Columns.Add(name, t)
                Dim size = Regex.Match(decl, "\((\d+)\)")
                If t Is GetType(String) AndAlso size.Success Then col.MaxLength = CInt(size.Groups(1).Value)
                For Each a In rows
                    If a(i) IsNot Nothing AndAlso Not IsDBNull(a(i)) AndAlso a(i).GetType() IsNot t Then a(i) = Convert.ChangeType(a(i), t, CultureInfo.InvariantCulture)
                Next
            Next
            For Each a In rows
                dt.Rows.Add(a)
            Next
            Return dt
        End Function
    End Module

End Namespace
