-- The program's tables and procedures behind the commands of frmDuyetTraTonVeKho, for PostgreSQL
-- standing in for SQL Server: a procedure is a function of the same name.

-- Units and warehouses (lakho = 1); spgetdmkk '1' lists the warehouses alone.
create table dmkk (makk int primary key, tenkk varchar(100) not null, lakho int not null default 0, khongsudung int not null default 0);
create function spgetdmkk(p_kho varchar default null) returns table (makk int, tenkk varchar, khongsudung int) language sql as
  'select makk, tenkk, khongsudung from dmkk where $1 is null or lakho = $1::int order by makk';

-- Voucher types: loai is the kind that loailydothongke selects, dauphieu the voucher number prefix.
create table dmloaiphieu (maloai int primary key, tenloai varchar(100) not null, loai int not null, dauphieu varchar(10) not null default '');
create function spgetdmloaiphieu() returns setof dmloaiphieu language sql as 'select * from dmloaiphieu order by maloai';

-- People and places of each unit.
create table dmduocnguoigiao (makk int not null, nguoigiao varchar(100) not null, primary key (makk, nguoigiao));
create table dmduocnguoinhan (makk int not null, nguoinhan varchar(100) not null, primary key (makk, nguoinhan));
create table dmduocdiadiem (makk int not null, diadiem varchar(100) not null, khongsudung int not null default 0, primary key (makk, diadiem));
create function getdmduocnguoigiao() returns setof dmduocnguoigiao language sql as 'select * from dmduocnguoigiao order by nguoigiao';
create function getdmduocnguoinhan() returns setof dmduocnguoinhan language sql as 'select * from dmduocnguoinhan order by nguoinhan';
create function getdmduocdiadiem() returns setof dmduocdiadiem language sql as 'select * from dmduocdiadiem order by diadiem';

-- Each adds the name to the unit's list unless it is there already.
create function spupdatedmduocnguoigiao(makk int, nguoigiao varchar) returns void language sql as
  'insert into dmduocnguoigiao values ($1, $2) on conflict do nothing';
create function spupdatedmduocnguoinhan(makk int, nguoinhan varchar) returns void language sql as
  'insert into dmduocnguoinhan values ($1, $2) on conflict do nothing';
create function spupdatedmduocdiadiem(makk int, diadiem varchar) returns void language sql as
  'insert into dmduocdiadiem values ($1, $2) on conflict do nothing';
