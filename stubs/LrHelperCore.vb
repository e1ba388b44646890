' Stand-in for the maker's LrHelperCore library: database access (PostgreSQL through Npgsql in place
' of SQL Server), the settings file, the server clock and moving between fields.
Imports Npgsql

Namespace LrHelperCore

    Public Class LrDuLieu
        Private ReadOnly chuoiKetNoi_ As String

        Public Sub New(ByVal chuoiKetNoi As String)
            chuoiKetNoi_ = chuoiKetNoi
        End Sub

        ''' <summary>Runs SQL whose values are @p0, @p1... and returns its rows.</summary>
        Public Function TruyVan(ByVal sql As String, ByVal ParamArray giaTri() As Object) As DataTable
            Using kn As New NpgsqlConnection(chuoiKetNoi_), lenh As New NpgsqlCommand(sql, kn)
                For i As Integer = 0 To giaTri.Length - 1
                    lenh.Parameters.AddWithValue("p" & i, giaTri(i))
                Next
                Dim dt As New DataTable
                kn.Open()
                dt.Load(lenh.ExecuteReader())
                Return dt
            End Using
        End Function

        ''' <summary>The rows of a list command in SQL Server's short call form: name, then its arguments.</summary>
        Public Function LayBang(ByVal lenh As String) As DataTable
            Dim ten As String = lenh.Trim().Split(" "c)(0)
            Return TruyVan("select * from " & ten & "(" & lenh.Trim().Substring(ten.Length) & ")")
        End Function

        ''' <summary>Calls a function with named parameters given in threes (name, SqlDbType, value);
        ''' returns Nothing, with the server's message in sErrMsg, when the database refuses.</summary>
        Public Function StoredExec(ByVal ten As String, ByRef sErrMsg As String, ByVal thamSo() As Object) As Object
            Using kn As New NpgsqlConnection(chuoiKetNoi_), lenh As New NpgsqlCommand("", kn)
                Dim ds As New List(Of String)
                For i As Integer = 0 To thamSo.Length - 1 Step 3
                    Dim p As New NpgsqlParameter(CStr(thamSo(i)), thamSo(i + 2))
                    p.DbType = New SqlClient.SqlParameter("", CType(thamSo(i + 1), SqlDbType)).DbType
                    lenh.Parameters.Add(p)
                    ds.Add(p.ParameterName & " => @" & p.ParameterName)
                Next
                lenh.CommandText = "select " & ten.Trim("["c, "]"c) & "(" & String.Join(", ", ds) & ")"
                Try
                    kn.Open()
                    Return lenh.ExecuteScalar()
                Catch ex As PostgresException
                    sErrMsg = ex.MessageText
                    Return Nothing
                End Try
            End Using
        End Function
    End Class

    ''' <summary>A settings file of [section] and key=value lines.</summary>
    Public Class LrIni
        Private ReadOnly duongDan_ As String

        Public Sub New(ByVal duongDan As String)
            duongDan_ = duongDan
        End Sub

        Private Function Dong() As List(Of String)
            Return If(IO.File.Exists(duongDan_), IO.File.ReadAllLines(duongDan_).ToList(), New List(Of String))
        End Function

        ' The index of the key's line in the section, else -1; dauMuc is the section's header line, else -1.
        Private Function Tim(ByVal ds As List(Of String), ByVal khoa As String, ByVal muc As String, ByRef dauMuc As Integer) As Integer
            Dim trongMuc As Boolean = False
            dauMuc = -1
            For i As Integer = 0 To ds.Count - 1
                Dim s As String = ds(i).Trim()
                If s.StartsWith("[") Then
                    trongMuc = s.Equals("[" & muc & "]", StringComparison.OrdinalIgnoreCase)
                    If trongMuc Then dauMuc = i
                ElseIf trongMuc AndAlso s.Contains("=") AndAlso s.Split("="c)(0).Trim().Equals(khoa, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            Next
            Return -1
        End Function

        Public Function ReadString(ByVal khoa As String, ByVal macDinh As String, ByVal muc As String, ByVal tep As Object) As String
            Dim ds As List(Of String) = Dong()
            Dim i As Integer = Tim(ds, khoa, muc, Nothing)
            Return If(i >= 0, ds(i).Substring(ds(i).IndexOf("="c) + 1).Trim(), macDinh)
        End Function

        Public WriteOnly Property WriteString(ByVal khoa As String, ByVal muc As String, ByVal tep As Object) As String
            Set(ByVal value As String)
                Dim ds As List(Of String) = Dong()
                Dim dauMuc As Integer
                Dim i As Integer = Tim(ds, khoa, muc, dauMuc)
                If i >= 0 Then
                    ds(i) = khoa & "=" & value
                ElseIf dauMuc >= 0 Then
                    ds.Insert(dauMuc + 1, khoa & "=" & value)
                Else
                    ds.AddRange({"[" & muc & "]", khoa & "=" & value})
                End If
                IO.File.WriteAllLines(duongDan_, ds)
            End Set
        End Property
    End Class

    Public Module ModLinhHel
        ''' <summary>The database server's current date and time.</summary>
        Public Function Now(ByVal giaoDich As Object) As DateTime
            Return CDate(LrSystem30.duLieuLamViec_.TruyVan("select localtimestamp").Rows(0)(0))
        End Function
    End Module

    Public Module modDiChuyen
        ''' <summary>Enter moves to the next field in tab order, Shift+Enter to the previous one.</summary>
        Public Function DiChuyenConTro(ByVal keyData As Keys, ByVal ctl As Control, ByVal ParamArray khac() As Object) As Boolean
            If (keyData And Keys.KeyCode) <> Keys.Return OrElse (keyData And Keys.Modifiers And Not Keys.Shift) <> 0 OrElse ctl Is Nothing Then Return False
            ' Inside a control made of fields (the date-time box), start from the field that has the focus.
            Do While TypeOf ctl Is ContainerControl AndAlso CType(ctl, ContainerControl).ActiveControl IsNot Nothing
                ctl = CType(ctl, ContainerControl).ActiveControl
            Loop
            ctl.FindForm().SelectNextControl(ctl, keyData = Keys.Return, True, True, True)
            Return True
        End Function
    End Module

End Namespace
