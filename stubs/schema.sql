-- Stand-in tables read by the stand-in libraries of stubs/: messages (ThongBao), rights on a
-- warehouse by database login (CheckQuyen), closed drug books (modTanchkKhoaSoDuoc) and the saved
-- captions of each form (frmDichThuat, CuaSo.Dich).
create table thongbao (ma int primary key, noidung text not null);
insert into thongbao values
  (71109, 'Ngày duyệt không được nhỏ hơn {1} ({0}).'),
  (71400, 'Lưu danh mục không thành công: {0}'),
  (71403, 'Ngày duyệt không phải là ngày.'),
  (71410, 'Bạn không có quyền {0} trên kho này.'),
  (71411, 'Sổ dược của kho đã khóa đến ngày {0}.');
create table quyen (dangnhap name not null, loai int not null, ma int not null, quyen int not null, primary key (dangnhap, loai, ma, quyen));
create table khoaso (makk int not null, denngay date not null);
create table dichthuat (cuaso varchar(100) not null, ten varchar(100) not null, noidung text not null, primary key (cuaso, ten));
