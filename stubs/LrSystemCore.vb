' Stand-in for the maker's LrSystemCore library: the lookup box, the date-time box, messages from
' the database and the captions of a form.
Imports LrSystem30

Namespace LrSystemCore

    Public Class LrTextBoxValueChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A text box that offers the rows of a list command: leaving it chooses the first offered
    ''' row whose LrCotTimKiem columns begin with the typed text.</summary>
    Public Class LrTextBox
        Inherits TextBox

        Public Event ValueChanged(ByVal sender As Object, ByVal e As LrTextBoxValueChangedEventArgs)

        Public Property LrCauLenhNguon As String = ""
        Public Property LrCotGiaTri As String = ""
        Public Property LrCotHienThi As String = ""
        Public Property LrCotTimKiem As String = ""
        Public Property LrCotTimKiemEn As String = ""
        Public Property LrDinhDangTieuDe As String = ""
        Public Property LrKichThuocLuoi As Size
        Public Property LrSoDongHienThi As Integer
        Public Property LrTenBang As String = ""
        Public Property LrBatBuoc As Boolean = True
        Public Property LrNhapTuDo As Boolean
        Public Property LrXoDeChon As Boolean = True
        Public Property LrTuDongLaynguon As Boolean = True
        Public Property LrDuLieu As DataTable

        Private dieuKienLoc_ As String = ""
        Private banGhi_ As DataRowView

        Public Property LrDieuKienLoc As String
            Get
                Return dieuKienLoc_
            End Get
            Set(ByVal value As String)
                dieuKienLoc_ = value
                If LrDuLieu Is Nothing Then Return
                LrDuLieu.DefaultView.RowFilter = value
                Dim goiY As New AutoCompleteStringCollection
                For Each dong As DataRowView In LrDuLieu.DefaultView
                    goiY.Add(dong(LrCotHienThi).ToString())
                Next
                AutoCompleteCustomSource = goiY
            End Set
        End Property

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If DesignMode OrElse Not LrTuDongLaynguon OrElse LrCauLenhNguon = "" OrElse LrDuLieu IsNot Nothing Then Return
            LrDuLieu = duLieuLamViec_.LayBang(LrCauLenhNguon)
            LrDieuKienLoc = dieuKienLoc_
            AutoCompleteSource = AutoCompleteSource.CustomSource
            AutoCompleteMode = If(LrXoDeChon, AutoCompleteMode.SuggestAppend, AutoCompleteMode.Append)
        End Sub

        Private Sub Chon(ByVal dong As DataRowView, ByVal phat As Boolean)
            banGhi_ = dong
            Tag = If(dong Is Nothing, Nothing, dong(LrCotGiaTri))
            If dong IsNot Nothing Then
                Text = dong(LrCotHienThi).ToString()
            ElseIf Not LrNhapTuDo Then
                Text = ""
            End If
            If phat Then RaiseEvent ValueChanged(Me, New LrTextBoxValueChangedEventArgs())
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            If LrDuLieu Is Nothing OrElse (banGhi_ IsNot Nothing AndAlso Text = banGhi_(LrCotHienThi).ToString()) Then Return
            Dim dongChon As DataRowView = Nothing
            If Text <> "" Then
                dongChon = LrDuLieu.DefaultView.Cast(Of DataRowView)().FirstOrDefault(
                    Function(dong) LrCotTimKiem.Split(","c).Any(Function(cot) dong(cot.Trim()).ToString().StartsWith(Text, StringComparison.CurrentCultureIgnoreCase)))
            End If
            Chon(dongChon, True)
        End Sub

        ''' <summary>Chooses the offered row whose LrCotGiaTri equals the value, or none.</summary>
        Public WriteOnly Property LrGiaTri(ByVal phatSuKien As Boolean) As Object
            Set(ByVal value As Object)
                Chon(If(LrDuLieu Is Nothing, Nothing, LrDuLieu.DefaultView.Cast(Of DataRowView)().FirstOrDefault(
                    Function(dong) dong(LrCotGiaTri).ToString() = CStr(value))), phatSuKien)
            End Set
        End Property

        Public ReadOnly Property LrBanGhi(ByVal cot As String) As Object
            Get
                Return If(banGhi_ Is Nothing, Nothing, banGhi_(cot))
            End Get
        End Property
    End Class

    ''' <summary>A date (dd/MM/yyyy) and a time (HH:mm) edited side by side.</summary>
    Public Class uc_NgayGio
        Inherits UserControl

        Private ReadOnly txtNgay_ As New TextBox With {.Dock = DockStyle.Left, .Width = 90, .BorderStyle = BorderStyle.None, .TabIndex = 0}
        Private ReadOnly txtGio_ As New TextBox With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None, .TabIndex = 1}

        Public Sub New()
            Controls.AddRange({txtGio_, txtNgay_})
        End Sub

        Public Property LrNgay As String
            Get
                Return txtNgay_.Text
            End Get
            Set(ByVal value As String)
                txtNgay_.Text = value
            End Set
        End Property

        Public Property LrGio As String
            Get
                Return txtGio_.Text
            End Get
            Set(ByVal value As String)
                txtGio_.Text = value
            End Set
        End Property

        ''' <summary>The date and time shown; Nothing when they do not read as one.</summary>
        Public Property Value As DateTime
            Get
                Dim d As DateTime
                DateTime.TryParseExact(LrNgay & " " & LrGio, "dd/MM/yyyy HH:mm", Nothing, Globalization.DateTimeStyles.None, d)
                Return d
            End Get
            Set(ByVal value As DateTime)
                LrNgay = value.ToString("dd/MM/yyyy")
                LrGio = value.ToString("HH:mm")
            End Set
        End Property
    End Class

    Public Class ThongBao
        Public Shared Function Hien(ByVal ma As Integer, ByVal kieu As MsgBoxStyle, ByVal tieuDe As String, ByVal chu As IWin32Window, ByVal tuyChon1 As Integer, ByVal tuyChon2 As Integer) As MsgBoxResult
            Return HienNoiDung(ma, kieu, tieuDe, chu)
        End Function

        Public Shared Function Hien(ByVal ma As Integer, ByVal ParamArray giaTri() As Object) As MsgBoxResult
            Return HienNoiDung(ma, MsgBoxStyle.OkOnly, "", Nothing, giaTri)
        End Function

        ''' <summary>Shows message number ma, read from the database, with the values put into it.</summary>
        Private Shared Function HienNoiDung(ByVal ma As Integer, ByVal kieu As MsgBoxStyle, ByVal tieuDe As String, ByVal chu As IWin32Window, ByVal ParamArray giaTri() As Object) As MsgBoxResult
            Dim dt As DataTable = duLieuLamViec_.TruyVan("select noidung from thongbao where ma = @p0", ma)
            Dim noiDung As String = String.Format(If(dt.Rows.Count > 0, dt.Rows(0)(0).ToString(), ma.ToString()), giaTri)
            Return CType(MessageBox.Show(chu, noiDung, If(tieuDe = "", "Thông báo", tieuDe), CType(kieu And 7, MessageBoxButtons)), MsgBoxResult)
        End Function
    End Class

    Public Class CuaSo
        ''' <summary>Puts the saved captions of the form onto its title and controls.</summary>
        Public Shared Sub Dich(ByVal frm As Form, ByVal khoa As String)
            For Each dong As DataRow In duLieuLamViec_.TruyVan("select ten, noidung from dichthuat where cuaso = @p0", frm.Name & khoa).Rows
                For Each c As Control In If(dong("ten").ToString() = frm.Name, {frm}, frm.Controls.Find(dong("ten").ToString(), True))
                    c.Text = dong("noidung").ToString()
                Next
            Next
        End Sub
    End Class

    ''' <summary>Lists the captions of a form (its title and the text of each control other than an
    ''' input box) for editing; OK saves the changed ones.</summary>
    Public Class frmDichThuat
        Inherits Form

        Private ReadOnly cuaSo_ As String
        Private ReadOnly luoi_ As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .Name = "luoi"}

        Public Sub New(ByVal chu As Form, ByVal khoa As String)
            cuaSo_ = chu.Name & khoa
            Text = "Dịch thuật"
            Size = New Size(600, 400)
            luoi_.Columns.Add("ten", "Tên")
            luoi_.Columns.Add("cu", "Chữ cũ")
            luoi_.Columns.Add("moi", "Chữ mới")
            luoi_.Columns(0).ReadOnly = True
            luoi_.Columns(1).ReadOnly = True
            luoi_.Rows.Add(chu.Name, chu.Text, chu.Text)
            ThemChu(chu)
            Dim btnOk As New Button With {.Text = "Đồng ý", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right, .Name = "btnOk"}
            Dim btnClose As New Button With {.Text = "Thoát", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right, .Name = "btnClose"}
            Dim pan As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
            pan.Controls.AddRange({btnOk, btnClose})
            Controls.AddRange({luoi_, pan})
            AcceptButton = btnOk
            CancelButton = btnClose
            AddHandler btnOk.Click, AddressOf Luu
        End Sub

        Private Sub ThemChu(ByVal cha As Control)
            For Each c As Control In cha.Controls
                If c.Text <> "" AndAlso Not TypeOf c Is TextBoxBase Then luoi_.Rows.Add(c.Name, c.Text, c.Text)
                ThemChu(c)
            Next
        End Sub

        Private Sub Luu(ByVal sender As Object, ByVal e As EventArgs)
            luoi_.EndEdit()
            For Each dong As DataGridViewRow In luoi_.Rows
                If CStr(dong.Cells(2).Value) <> CStr(dong.Cells(1).Value) Then
                    duLieuLamViec_.TruyVan("insert into dichthuat (cuaso, ten, noidung) values (@p0, @p1, @p2) " &
                                           "on conflict (cuaso, ten) do update set noidung = excluded.noidung", cuaSo_, dong.Cells(0).Value, CStr(dong.Cells(2).Value))
                End If
            Next
        End Sub
    End Class

End Namespace
