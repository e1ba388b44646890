-- A few rows for the example and the tests.
insert into dmkk values (1, 'Kho chính', 1, 0), (2, 'Kho lẻ', 1, 0), (3, 'Kho cũ', 1, 1), (4, 'Kho khóa sổ', 1, 0), (5, 'Kho phụ', 1, 0),
  (10, 'Khoa Nội', 0, 0), (11, 'Khoa Ngoại', 0, 0), (12, 'Khoa Nhi', 0, 1);
insert into dmloaiphieu values (1, 'Trả tồn thuốc', 2, 'TT'), (2, 'Trả tồn vật tư', 1, 'TV'), (3, 'Trả tồn khác', 1, '');
insert into dmduocnguoigiao values (10, 'Nguyễn Văn An'), (10, 'Trần Thị Bình'), (11, 'Lê Văn Cường');
insert into dmduocnguoinhan values (10, 'Phạm Thị Dung'), (11, 'Hoàng Văn Em');
insert into dmduocdiadiem values (10, 'Tầng 1', 0), (11, 'Tầng 2', 0), (11, 'Kho tạm', 1);
-- Rights: every warehouse but Kho lẻ (2); Kho khóa sổ (4) has its books closed for the next month.
insert into quyen select current_user, 1, makk, 1 from dmkk where lakho = 1 and makk <> 2;
insert into khoaso values (4, current_date + 30);
