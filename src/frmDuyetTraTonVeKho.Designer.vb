<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDuyetTraTonVeKho
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDuyetTraTonVeKho))
        Me.panbottom = New System.Windows.Forms.Panel()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.labloaiphieu = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ucdatengayduyet = New LrSystemCore.uc_NgayGio()
        Me.txtLoaiPhieu = New LrSystemCore.LrTextBox()
        Me.txtkhonhap = New LrSystemCore.LrTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdvg = New LrSystemCore.LrTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtbpn = New LrSystemCore.LrTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDiaDiem = New LrSystemCore.LrTextBox()
        Me.txtghichu = New LrSystemCore.LrTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtnguoigiao = New LrSystemCore.LrTextBox()
        Me.txtnguoinhan = New LrSystemCore.LrTextBox()
        Me.panbottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'panbottom
        '
        Me.panbottom.Controls.Add(Me.btnOk)
        Me.panbottom.Controls.Add(Me.btnClose)
        Me.panbottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panbottom.Location = New System.Drawing.Point(0, 190)
        Me.panbottom.Name = "panbottom"
        Me.panbottom.Size = New System.Drawing.Size(702, 30)
        Me.panbottom.TabIndex = 3
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.White
        Me.btnOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Image = My.Resources.Resources.Duyet
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(495, 0)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(105, 30)
        Me.btnOk.TabIndex = 0
        Me.btnOk.TabStop = False
        Me.btnOk.Text = "Đồng ý (F2)"
        Me.btnOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.Thoat
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(600, 0)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(102, 30)
        Me.btnClose.TabIndex = 1
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Thoát (Esc)"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'labloaiphieu
        '
        Me.labloaiphieu.AutoSize = True
        Me.labloaiphieu.Location = New System.Drawing.Point(2, 29)
        Me.labloaiphieu.Name = "labloaiphieu"
        Me.labloaiphieu.Size = New System.Drawing.Size(73, 16)
        Me.labloaiphieu.TabIndex = 8
        Me.labloaiphieu.Text = "Loại phiếu:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(398, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ngày duyệt:"
        '
        'ucdatengayduyet
        '
        Me.ucdatengayduyet.BackColor = System.Drawing.SystemColors.Window
        Me.ucdatengayduyet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucdatengayduyet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucdatengayduyet.Location = New System.Drawing.Point(481, 2)
        Me.ucdatengayduyet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdatengayduyet.Name = "ucdatengayduyet"
        Me.ucdatengayduyet.Size = New System.Drawing.Size(142, 22)
        Me.ucdatengayduyet.TabIndex = 1
        Me.ucdatengayduyet.Value = New Date(0L)
        '
        'txtLoaiPhieu
        '
        Me.txtLoaiPhieu.BackColor = System.Drawing.SystemColors.Window
        Me.txtLoaiPhieu.Location = New System.Drawing.Point(85, 26)
        Me.txtLoaiPhieu.LrCauLenhNguon = "spgetdmloaiphieu"
        Me.txtLoaiPhieu.LrCotGiaTri = "maloai"
        Me.txtLoaiPhieu.LrCotHienThi = "tenloai"
        Me.txtLoaiPhieu.LrCotTimKiem = "maloai,tenloai"
        Me.txtLoaiPhieu.LrCotTimKiemEn = "tenloai"
        Me.txtLoaiPhieu.LrDinhDangTieuDe = "tenloai|H=Tên|W=FILL"
        Me.txtLoaiPhieu.LrKichThuocLuoi = New System.Drawing.Size(310, 89)
        Me.txtLoaiPhieu.LrSoDongHienThi = 4
        Me.txtLoaiPhieu.LrTenBang = "dmloaiphieu"
        Me.txtLoaiPhieu.Name = "txtLoaiPhieu"
        Me.txtLoaiPhieu.Size = New System.Drawing.Size(310, 22)
        Me.txtLoaiPhieu.TabIndex = 2
        Me.txtLoaiPhieu.Tag = resources.GetObject("txtLoaiPhieu.Tag")
        '
        'txtkhonhap
        '
        Me.txtkhonhap.BackColor = System.Drawing.SystemColors.Window
        Me.txtkhonhap.Location = New System.Drawing.Point(85, 2)
        Me.txtkhonhap.LrCauLenhNguon = "spgetdmkk '1'"
        Me.txtkhonhap.LrCotGiaTri = "makk"
        Me.txtkhonhap.LrCotHienThi = "tenkk"
        Me.txtkhonhap.LrCotTimKiem = "makk,tenkk"
        Me.txtkhonhap.LrCotTimKiemEn = "tenkk"
        Me.txtkhonhap.LrDieuKienLoc = "khongsudung = 0"
        Me.txtkhonhap.LrDinhDangTieuDe = "tenkk|H=Tên|W=FILL"
        Me.txtkhonhap.LrKichThuocLuoi = New System.Drawing.Size(310, 89)
        Me.txtkhonhap.LrSoDongHienThi = 4
        Me.txtkhonhap.Name = "txtkhonhap"
        Me.txtkhonhap.Size = New System.Drawing.Size(310, 22)
        Me.txtkhonhap.TabIndex = 0
        Me.txtkhonhap.Tag = resources.GetObject("txtkhonhap.Tag")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Kho nhập:"
        '
        'txtdvg
        '
        Me.txtdvg.BackColor = System.Drawing.SystemColors.Window
        Me.txtdvg.Location = New System.Drawing.Point(85, 50)
        Me.txtdvg.LrCauLenhNguon = "spgetdmkk"
        Me.txtdvg.LrCotGiaTri = "makk"
        Me.txtdvg.LrCotHienThi = "tenkk"
        Me.txtdvg.LrCotTimKiem = "makk,tenkk"
        Me.txtdvg.LrCotTimKiemEn = "tenkk"
        Me.txtdvg.LrDieuKienLoc = "khongsudung = 0"
        Me.txtdvg.LrDinhDangTieuDe = "tenkk|H=Tên|W=FILL"
        Me.txtdvg.LrKichThuocLuoi = New System.Drawing.Size(310, 89)
        Me.txtdvg.LrSoDongHienThi = 4
        Me.txtdvg.LrTenBang = "dmkk"
        Me.txtdvg.Name = "txtdvg"
        Me.txtdvg.Size = New System.Drawing.Size(310, 22)
        Me.txtdvg.TabIndex = 3
        Me.txtdvg.Tag = resources.GetObject("txtdvg.Tag")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "ĐV giao:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(398, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 16)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Người giao:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 16)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "ĐV nhận:"
        '
        'txtbpn
        '
        Me.txtbpn.BackColor = System.Drawing.SystemColors.Window
        Me.txtbpn.Location = New System.Drawing.Point(85, 74)
        Me.txtbpn.LrCauLenhNguon = "spgetdmkk"
        Me.txtbpn.LrCotGiaTri = "makk"
        Me.txtbpn.LrCotHienThi = "tenkk"
        Me.txtbpn.LrCotTimKiem = "makk,tenkk"
        Me.txtbpn.LrCotTimKiemEn = "tenkk"
        Me.txtbpn.LrDieuKienLoc = "khongsudung = 0"
        Me.txtbpn.LrDinhDangTieuDe = "tenkk|H=Tên|W=FILL"
        Me.txtbpn.LrKichThuocLuoi = New System.Drawing.Size(310, 89)
        Me.txtbpn.LrSoDongHienThi = 4
        Me.txtbpn.LrTenBang = "dmkk"
        Me.txtbpn.Name = "txtbpn"
        Me.txtbpn.Size = New System.Drawing.Size(310, 22)
        Me.txtbpn.TabIndex = 5
        Me.txtbpn.Tag = resources.GetObject("txtbpn.Tag")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(2, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Địa điểm:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(398, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Người nhận:"
        '
        'txtDiaDiem
        '
        Me.txtDiaDiem.BackColor = System.Drawing.Color.White
        Me.txtDiaDiem.Location = New System.Drawing.Point(85, 99)
        Me.txtDiaDiem.LrBatBuoc = False
        Me.txtDiaDiem.LrCauLenhNguon = "getdmduocdiadiem"
        Me.txtDiaDiem.LrCotGiaTri = "diadiem"
        Me.txtDiaDiem.LrCotHienThi = "diadiem"
        Me.txtDiaDiem.LrCotTimKiem = "diadiem"
        Me.txtDiaDiem.LrCotTimKiemEn = "diadiem"
        Me.txtDiaDiem.LrDieuKienLoc = "khongsudung = 0"
        Me.txtDiaDiem.LrDinhDangTieuDe = "diadiem|H=Địa điểm|W=FILL"
        Me.txtDiaDiem.LrKichThuocLuoi = New System.Drawing.Size(615, 89)
        Me.txtDiaDiem.LrNhapTuDo = True
        Me.txtDiaDiem.LrSoDongHienThi = 4
        Me.txtDiaDiem.LrTenBang = "dmduocdiadiem"
        Me.txtDiaDiem.LrXoDeChon = False
        Me.txtDiaDiem.Name = "txtDiaDiem"
        Me.txtDiaDiem.Size = New System.Drawing.Size(615, 22)
        Me.txtDiaDiem.TabIndex = 7
        Me.txtDiaDiem.Tag = resources.GetObject("txtDiaDiem.Tag")
        '
        'txtghichu
        '
        Me.txtghichu.BackColor = System.Drawing.Color.White
        Me.txtghichu.Location = New System.Drawing.Point(85, 124)
        Me.txtghichu.LrBatBuoc = False
        Me.txtghichu.LrKichThuocLuoi = New System.Drawing.Size(663, 133)
        Me.txtghichu.LrNhapTuDo = True
        Me.txtghichu.LrTuDongLaynguon = False
        Me.txtghichu.LrXoDeChon = False
        Me.txtghichu.Multiline = True
        Me.txtghichu.Name = "txtghichu"
        Me.txtghichu.Size = New System.Drawing.Size(615, 46)
        Me.txtghichu.TabIndex = 8
        Me.txtghichu.Tag = resources.GetObject("txtghichu.Tag")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 127)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 16)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Ghi chú:"
        '
        'txtnguoigiao
        '
        Me.txtnguoigiao.BackColor = System.Drawing.Color.White
        Me.txtnguoigiao.Location = New System.Drawing.Point(481, 50)
        Me.txtnguoigiao.LrBatBuoc = False
        Me.txtnguoigiao.LrCauLenhNguon = "getdmduocnguoigiao"
        Me.txtnguoigiao.LrCotGiaTri = "nguoigiao"
        Me.txtnguoigiao.LrCotHienThi = "nguoigiao"
        Me.txtnguoigiao.LrCotTimKiem = "nguoigiao"
        Me.txtnguoigiao.LrCotTimKiemEn = "nguoigiao"
        Me.txtnguoigiao.LrDinhDangTieuDe = "nguoigiao|H=Người giao|W=FILL"
        Me.txtnguoigiao.LrKichThuocLuoi = New System.Drawing.Size(260, 89)
        Me.txtnguoigiao.LrNhapTuDo = True
        Me.txtnguoigiao.LrSoDongHienThi = 4
        Me.txtnguoigiao.LrTenBang = "dmduocnguoigiao"
        Me.txtnguoigiao.LrXoDeChon = False
        Me.txtnguoigiao.Name = "txtnguoigiao"
        Me.txtnguoigiao.Size = New System.Drawing.Size(219, 22)
        Me.txtnguoigiao.TabIndex = 4
        Me.txtnguoigiao.Tag = resources.GetObject("txtnguoigiao.Tag")
        '
        'txtnguoinhan
        '
        Me.txtnguoinhan.BackColor = System.Drawing.Color.White
        Me.txtnguoinhan.Location = New System.Drawing.Point(481, 74)
        Me.txtnguoinhan.LrBatBuoc = False
        Me.txtnguoinhan.LrCauLenhNguon = "getdmduocnguoinhan"
        Me.txtnguoinhan.LrCotGiaTri = "nguoinhan"
        Me.txtnguoinhan.LrCotHienThi = "nguoinhan"
        Me.txtnguoinhan.LrCotTimKiem = "nguoinhan"
        Me.txtnguoinhan.LrCotTimKiemEn = "nguoinhan"
        Me.txtnguoinhan.LrDinhDangTieuDe = "nguoinhan|H=Người nhận|W=FILL"
        Me.txtnguoinhan.LrKichThuocLuoi = New System.Drawing.Size(260, 89)
        Me.txtnguoinhan.LrNhapTuDo = True
        Me.txtnguoinhan.LrSoDongHienThi = 4
        Me.txtnguoinhan.LrTenBang = "dmduocnguoinhan"
        Me.txtnguoinhan.LrXoDeChon = False
        Me.txtnguoinhan.Name = "txtnguoinhan"
        Me.txtnguoinhan.Size = New System.Drawing.Size(219, 22)
        Me.txtnguoinhan.TabIndex = 6
        Me.txtnguoinhan.Tag = resources.GetObject("txtnguoinhan.Tag")
        '
        'frmDuyetTraTonVeKho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(702, 220)
        Me.Controls.Add(Me.txtnguoinhan)
        Me.Controls.Add(Me.txtnguoigiao)
        Me.Controls.Add(Me.txtghichu)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtDiaDiem)
        Me.Controls.Add(Me.txtbpn)
        Me.Controls.Add(Me.txtdvg)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtkhonhap)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ucdatengayduyet)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLoaiPhieu)
        Me.Controls.Add(Me.labloaiphieu)
        Me.Controls.Add(Me.panbottom)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmDuyetTraTonVeKho"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Duyệt trả tồn về kho"
        Me.panbottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panbottom As System.Windows.Forms.Panel
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtLoaiPhieu As LrSystemCore.LrTextBox
    Friend WithEvents labloaiphieu As System.Windows.Forms.Label
    Friend WithEvents ucdatengayduyet As LrSystemCore.uc_NgayGio
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtkhonhap As LrSystemCore.LrTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtdvg As LrSystemCore.LrTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtbpn As LrSystemCore.LrTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDiaDiem As LrSystemCore.LrTextBox
    Friend WithEvents txtghichu As LrSystemCore.LrTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtnguoigiao As LrSystemCore.LrTextBox
    Friend WithEvents txtnguoinhan As LrSystemCore.LrTextBox
End Class
