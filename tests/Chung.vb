' Opens the dialog as its caller does, against the test database, and drives it the way a user does.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Chung
    Public ThongBaoDaHien As New List(Of String)
    ' Run on the next modal dialog other than a message box (the captions dialog).
    Public XuLyHopThoai As Action(Of Form)

    Function Moi() As frmDuyetTraTonVeKho
        mIni_ = New LrIni(IO.Path.GetTempFileName())
        duLieuLamViec_ = New LrDuLieu("Host=localhost;Username=lr;Password=lr;Database=lrduoc")
        Return New frmDuyetTraTonVeKho With {.loailydothongke = 1}
    End Function

    Function O(ByVal f As Form, ByVal ten As String) As Object
        Return f.Controls.Find(ten, True)(0)
    End Function

    ' Types chu into the box and leaves it.
    Sub Go(ByVal f As Form, ByVal ten As String, ByVal chu As String)
        f.ActiveControl = O(f, ten)
        O(f, ten).Text = chu
        f.ActiveControl = O(f, If(ten = "txtghichu", "txtkhonhap", "txtghichu"))
    End Sub

    Sub Phim(ByVal f As Form, ByVal k As Keys)
        GetType(Form).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New Message(), k})
    End Sub

    Function Dem(ByVal bang As String, ByVal makk As Integer, ByVal ten As String) As Integer
        Return duLieuLamViec_.TruyVan("select * from " & bang & " where makk = @p0 and " & bang.Substring(6) & " = @p1", makk, ten).Rows.Count
    End Function

    ' Shows f modally and runs hanhDong once it is shown, then closes f if it is still open. Message
    ' boxes (Mono's MessageBoxForm) are closed as they appear, and their texts kept.
    Function Chay(ByVal f As Form, ByVal hanhDong As Action) As DialogResult
        ThongBaoDaHien.Clear()
        Dim loi As Exception = Nothing
        Dim dong As New Timer With {.Interval = 100}, batDau As New Timer With {.Interval = 200}
        AddHandler dong.Tick, Sub()
                                  For Each h As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                      If h.GetType().Name = "MessageBoxForm" Then
                                          ThongBaoDaHien.Add(CStr(h.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(h)))
                                          h.Close()
                                      ElseIf h IsNot f AndAlso h.Visible AndAlso XuLyHopThoai IsNot Nothing Then
                                          Dim xuLy As Action(Of Form) = XuLyHopThoai
                                          XuLyHopThoai = Nothing
                                          xuLy(h)
                                      End If
                                  Next
                              End Sub
        AddHandler batDau.Tick, Sub()
                                    batDau.Stop()
                                    Try
                                        hanhDong()
                                    Catch ex As Exception
                                        loi = ex
                                    End Try
                                    If f.Visible Then f.Close()
                                End Sub
        AddHandler f.Shown, Sub() batDau.Start()
        dong.Start()
        Dim kq As DialogResult = f.ShowDialog()
        dong.Stop()
        If loi IsNot Nothing Then Throw New Exception(loi.Message, loi)
        Return kq
    End Function
End Module
