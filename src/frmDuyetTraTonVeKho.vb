' Dialog that collects an approval date and time, a slip type, a receiving store and the delivery
' details, checks them, and hands them back through read-only properties once it closes with OK.
' The caller sets ngayLap and loailydothongke before showing it. OnShown fills in defaults from
' the current time and the ini file. btnOk_Click validates the inputs in a fixed order, derives
' soPhieu, writes the person and place names back through stored procedures, saves the chosen
' store and type for next time, and closes. ProcessCmdKey routes keys to the same handlers the
' buttons use.
Imports System.Windows.Forms
Imports LrSystemCore
Imports LrHelperCore
Imports LrSystem30

Public Class frmDuyetTraTonVeKho

    Private madutrulinh_ As Integer
    Private makk_ As Integer

    Private ngaylap_ As DateTime
    Private ngayduyet_ As DateTime
    Private maloai_ As Integer
    Private soPhieu_ As String
    Private bEdit_ As Boolean
    Private bIgnoreFlag_ As Boolean
    Private bcancelFlag_ As Boolean

    Private WithEvents dt_ As DataTable
    Private sErrMsg_ As String = ""
    Private sDsMaKho_ As String
    Private iloai_ As Integer

    Private madvg_ As Object
    Private mabpn_ As Object
    Private sNguoiGiao_ As String
    Private sNguoiNhan_ As String
    Private sDiaDiem_ As String
    Private ghiChu_ As String

    ''' <summary>
    ''' The caller must set this before OK is pressed: btnOk_Click rejects any approval time earlier
    ''' than it.
    ''' </summary>
    Public Property ngayLap() As DateTime
        Get
            Return ngaylap_
        End Get
        Set(ByVal value As DateTime)
            ngaylap_ = value
        End Set
    End Property

    Public Property ngayDuyet() As DateTime
        Get
            Return ngayduyet_
        End Get
        Set(ByVal value As DateTime)

            ngayduyet_ = value
        End Set
    End Property

    Public Property maloai() As Integer
        Get
            Return maloai_
        End Get
        Set(ByVal value As Integer)
            maloai_ = value
        End Set
    End Property

    ''' <summary>
    ''' This and the other read-only properties below are filled only by btnOk_Click, so they hold
    ''' meaningful values only after DialogResult is OK.
    ''' </summary>
    Public ReadOnly Property soPhieu() As String
        Get
            Return soPhieu_
        End Get
    End Property
    Public Property makk() As Integer
        Get
            Return makk_
        End Get
        Set(ByVal value As Integer)
            makk_ = value
        End Set
    End Property

    ''' <summary>
    ''' Becomes the filter "loai = " &amp; value on the slip-type list in OnShown, so it must be set
    ''' before the form is shown.
    ''' </summary>
    Public Property loailydothongke() As Integer
        Get
            Return iloai_
        End Get
        Set(ByVal value As Integer)
            iloai_ = value
        End Set
    End Property

    Public ReadOnly Property madvg() As Object
        Get
            Return madvg_
        End Get
    End Property

    Public ReadOnly Property mabpn() As Object
        Get
            Return mabpn_
        End Get
    End Property

    Public ReadOnly Property nguoiGiao() As String
        Get
            Return sNguoiGiao_
        End Get
    End Property

    Public ReadOnly Property nguoiNhan() As String
        Get
            Return sNguoiNhan_
        End Get
    End Property

    Public ReadOnly Property diaDiem() As String
        Get
            Return sDiaDiem_
        End Get
    End Property

    Public ReadOnly Property ghiChu() As String
        Get
            Return ghiChu_
        End Get
    End Property

    ''' <summary>
    ''' Tab and Shift+Tab are remapped to Return and Shift+Return and passed back through this
    ''' method, so they move focus the same way Return does.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Tab
                Return ProcessCmdKey(msg, Keys.Return)

            Case Keys.Shift Or Keys.Tab
                Return ProcessCmdKey(msg, Keys.Shift Or Keys.Return)
            Case Keys.F11
                ' On OK from the translation dialog, the form's captions are translated again.
                Dim cudichthuat As New frmDichThuat(Me, "")
                If cudichthuat.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    CuaSo.Dich(Me, "")
                End If

                Return True

            Case Keys.F2
                ' Focus moves to the OK button before the handler runs, so the validation and the
                ' saves use the final values of the field being edited.
                Me.ActiveControl = btnOk
                Call btnOk_Click(Nothing, Nothing)
                Return True

            Case Keys.Escape
                Call btnClose_Click(Nothing, Nothing)
        End Select

        ' Keys not handled above fall through to cursor movement between controls, then to the
        ' base handling.
        If DiChuyenConTro(keyData, Me.ActiveControl, False, Nothing, Nothing, Nothing, False, True) Then Return True

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        ' The date and the time are set as two strings, for example "05/03/2024" and "14:30",
        ' taken from the single value ModLinhHel.Now returns.
        Dim ngay As DateTime = ModLinhHel.Now(Nothing)
        ucdatengayduyet.LrNgay = ngay.ToString("dd/MM/yyyy")
        ucdatengayduyet.LrGio = ngay.ToString("HH:mm")

        ' Restores the store saved under the key form name plus control name. If nothing is saved,
        ' it falls back to the makk of the first listed row, or "" when the list is empty.
        txtkhonhap.LrGiaTri(False) = mIni_.ReadString(Me.Name & txtkhonhap.Name, If(txtkhonhap.LrDuLieu.DefaultView.Count > 0, txtkhonhap.LrDuLieu.DefaultView(0)("makk"), ""), Name, Nothing)

        ' The filter is set before the default is read, so the fallback first row comes from the
        ' filtered slip types.
        txtLoaiPhieu.LrDieuKienLoc = "loai = " & iloai_
        txtLoaiPhieu.LrGiaTri(False) = mIni_.ReadString(Me.Name & txtLoaiPhieu.Name, If(txtLoaiPhieu.LrDuLieu.DefaultView.Count > 0, txtLoaiPhieu.LrDuLieu.DefaultView(0)("maloai"), ""), Name, Nothing)

    End Sub

    Private Sub frmDuyetTraTonVeKho_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CuaSo.Dich(Me, "")
    End Sub

    ''' <summary>
    ''' Each check exits early and leaves the dialog open. The database updates run only after the
    ''' date, the required choices, the permission check and modTanchkKhoaSoDuoc have all passed.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ngayduyet_ = ucdatengayduyet.Value
        If Not IsDate(ngayduyet_) Then
            ThongBao.Hien(71403, MsgBoxStyle.OkOnly, "", Nothing, 1, 0)
            Exit Sub
        End If

        If ngaylap_ > ngayduyet_ Then
            ThongBao.Hien(71109, ngaylap_.ToString("dd/MM/yyyy HH:mm"), "Ngày lập")
            ucdatengayduyet.Focus()
            Exit Sub
        End If

        If String.IsNullOrEmpty(txtLoaiPhieu.Text) Then
            MessageBox.Show("Bạn chưa lựa chọn Loại phiếu. Vui lòng lựa chọn.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLoaiPhieu.Focus()
            Exit Sub
        End If
        If String.IsNullOrEmpty(txtkhonhap.Text) Then
            MessageBox.Show("Bạn chưa lựa chọn kho nhập. Vui lòng lựa chọn.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtkhonhap.Focus()
            Exit Sub
        End If
        maloai_ = txtLoaiPhieu.Tag
        ' The slip number is the type's dauphieu prefix followed by the two-digit year of the
        ' approval date. For example, prefix "AB" with a year ending in 07 gives "AB07". A blank
        ' prefix gives "".
        soPhieu_ = If(String.IsNullOrWhiteSpace(txtLoaiPhieu.LrBanGhi("dauphieu").ToString), "", txtLoaiPhieu.LrBanGhi("dauphieu") & ngayduyet_.ToString("yy"))
        makk_ = txtkhonhap.Tag

        ' makk reads makk_, which was assigned on the line above, so the permission is checked
        ' against the store just chosen.
        If Not CheckQuyen(LoaiQuyen.Kho, makk, QuyenKho.HopDong, "", True, "", "", True) Then
            txtkhonhap.Focus()
            Exit Sub
        End If

        If Not modTanchkKhoaSoDuoc(ngayduyet_, makk_, True, Nothing, 0) Then Exit Sub

        Dim objv As Object = Nothing

        sNguoiGiao_ = txtnguoigiao.Text

        sDiaDiem_ = txtDiaDiem.Text
        ' madvg_ is replaced only when a numeric unit is selected. Otherwise it keeps its earlier
        ' value, which is Nothing on first use.
        If IsNumeric(txtdvg.Tag) Then
            madvg_ = txtdvg.Tag
            If Not String.IsNullOrEmpty(sNguoiGiao_) Then
                ' The unit's key is passed as the "makk" parameter. A failed update only shows a
                ' message and does not stop the dialog from closing with OK.
                objv = duLieuLamViec_.StoredExec("[spupdatedmduocnguoigiao]", sErrMsg_, New Object() {"makk", SqlDbType.Int, madvg_, _
                                                                            "nguoigiao", SqlDbType.NVarChar, sNguoiGiao_})
                If IsNothing(objv) Then
                    ThongBao.Hien(71400, sErrMsg_)
                End If
            End If
            If Not String.IsNullOrEmpty(sDiaDiem_) Then
                objv = duLieuLamViec_.StoredExec("[spupdatedmduocdiadiem]", sErrMsg_, New Object() {"makk", SqlDbType.Int, madvg_, _
                                                         "diadiem", SqlDbType.NVarChar, sDiaDiem_})
                If IsNothing(objv) Then
                    ThongBao.Hien(71400, sErrMsg_)
                End If
            End If
        End If

        sNguoiNhan_ = txtnguoinhan.Text
        ' The receiving side follows the delivering side's pattern: mabpn_ changes only for a
        ' numeric selection, and a failed update does not block closing.
        If IsNumeric(txtbpn.Tag) Then
            mabpn_ = txtbpn.Tag
            If Not String.IsNullOrEmpty(sNguoiNhan_) Then
                objv = duLieuLamViec_.StoredExec("[spupdatedmduocnguoinhan]", sErrMsg_, New Object() {"makk", SqlDbType.Int, mabpn_, _
                                                                          "nguoinhan", SqlDbType.NVarChar, sNguoiNhan_})
                If IsNothing(objv) Then
                    ThongBao.Hien(71400, sErrMsg_)
                End If
            End If

        End If

        ghiChu_ = txtghichu.Text

        ' Writes to the same keys OnShown reads, so the next opening preselects this store and
        ' slip type.
        mIni_.WriteString(Me.Name & txtkhonhap.Name, Me.Name, Nothing) = If(IsNothing(makk_), "", makk_.ToString)
        mIni_.WriteString(Me.Name & txtLoaiPhieu.Name, Me.Name, Nothing) = If(IsNothing(maloai_), "", maloai_.ToString)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Narrows the delivering-person list to the selected unit. For example, Tag 12 gives "makk =
    ''' 12". A non-numeric or empty Tag clears the filter.
    ''' </summary>
    Private Sub txtdvg_ValueChanged(ByVal sender As Object, ByVal e As LrTextBoxValueChangedEventArgs) Handles txtdvg.ValueChanged
        If Not IsNothing(txtnguoigiao.LrDuLieu) Then
            txtnguoigiao.LrDieuKienLoc = If(Not IsNothing(txtdvg.Tag) AndAlso IsNumeric(txtdvg.Tag),
                                          "makk = " & txtdvg.Tag, "")
        End If
    End Sub

    ''' <summary>
    ''' Does the same for the receiving-person list, keyed on the selected receiving unit.
    ''' </summary>
    Private Sub txtbpn_ValueChanged(ByVal sender As Object, ByVal e As LrTextBoxValueChangedEventArgs) Handles txtbpn.ValueChanged
        If Not IsNothing(txtnguoinhan.LrDuLieu) Then
            txtnguoinhan.LrDieuKienLoc = If(Not IsNothing(txtbpn.Tag) AndAlso IsNumeric(txtbpn.Tag),
                                          "makk = " & txtbpn.Tag, "")
        End If
    End Sub
End Class
