' Stand-in for the maker's LrSystem30 library: the working database and settings, rights on a
' warehouse and closed drug books, read from the tables of stubs/schema.sql.
Imports LrHelperCore
Imports LrSystemCore

Namespace LrSystem30

    Public Enum LoaiQuyen
        Kho = 1
    End Enum

    Public Enum QuyenKho
        HopDong = 1
    End Enum

    Public Module modLrSystem30
        Public duLieuLamViec_ As LrDuLieu
        Public mIni_ As LrIni

        ''' <summary>True when the database login holds the right on that object; else False, with a
        ''' message when hienThongBao is set.</summary>
        Public Function CheckQuyen(ByVal loai As LoaiQuyen, ByVal ma As Object, ByVal quyen As QuyenKho, ByVal tuyChon1 As String,
                                   ByVal tuyChon2 As Boolean, ByVal tuyChon3 As String, ByVal tuyChon4 As String, ByVal hienThongBao As Boolean) As Boolean
            If duLieuLamViec_.TruyVan("select 1 from quyen where dangnhap = current_user and loai = @p0 and ma = @p1 and quyen = @p2",
                                      CInt(loai), CInt(ma), CInt(quyen)).Rows.Count > 0 Then Return True
            If hienThongBao Then ThongBao.Hien(71410, quyen.ToString())
            Return False
        End Function

        ''' <summary>False, with a message when hienThongBao is set, when the warehouse's drug books are
        ''' closed up to a date on or after ngay.</summary>
        Public Function modTanchkKhoaSoDuoc(ByVal ngay As DateTime, ByVal makk As Integer, ByVal hienThongBao As Boolean, ByVal giaoDich As Object, ByVal tuyChon As Integer) As Boolean
            Dim dt As DataTable = duLieuLamViec_.TruyVan("select max(denngay) from khoaso where makk = @p0 and denngay >= @p1", makk, ngay.Date)
            If IsDBNull(dt.Rows(0)(0)) Then Return True
            If hienThongBao Then ThongBao.Hien(71411, CDate(dt.Rows(0)(0)).ToString("dd/MM/yyyy"))
            Return False
        End Function
    End Module

End Namespace
