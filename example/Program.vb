' The caller's part: opens the dialog and prints what it hands back. Arguments (both optional):
' ngayLap as "dd/MM/yyyy HH:mm" (default: today at 00:00) and loailydothongke (default: 1).
Imports System.Windows.Forms
Imports LrHelperCore
Imports LrSystem30

Module Program
    Sub Main(ByVal args() As String)
        mIni_ = New LrIni(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "example.ini"))
        duLieuLamViec_ = New LrDuLieu(mIni_.ReadString("ketnoi", "", "csdl", Nothing))

        Dim frm As New frmDuyetTraTonVeKho
        frm.ngayLap = If(args.Length > 0, DateTime.ParseExact(args(0), "dd/MM/yyyy HH:mm", Nothing), Today)
        frm.loailydothongke = If(args.Length > 1, CInt(args(1)), 1)
        If frm.ShowDialog() <> DialogResult.OK Then
            Console.WriteLine("Cancel")
            Return
        End If
        Console.WriteLine("ngayDuyet={0:dd/MM/yyyy HH:mm} maloai={1} soPhieu={2} makk={3} madvg={4} mabpn={5}",
                          frm.ngayDuyet, frm.maloai, frm.soPhieu, frm.makk, frm.madvg, frm.mabpn)
        Console.WriteLine("nguoiGiao={0} nguoiNhan={1} diaDiem={2} ghiChu={3}", frm.nguoiGiao, frm.nguoiNhan, frm.diaDiem, frm.ghiChu)
    End Sub
End Module
