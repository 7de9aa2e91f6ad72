-- System area: views, functions, procedures (usp_* as functions: @RETURN 'OK' or the message shown)
-- and the seed rows the start needs (administrator, department, role, menus, rights, code lists).

---------------------------------------------------------------- views
create view v_t01 as select u.c001, u.c002, u.c002 || ' ' || coalesce(u.c004, '') c002_name, u.c003, u.c004,
  d.c002 c005_no, d.c003 c005_name, u.c006, u.c007 from tbl001 u left join tbl002 d on d.c001 = u.c005;
-- c005 is the active flag the department combos filter on
create view v_t02 as select c001, c002, c002 || ' ' || coalesce(c003, '') c002_name, c003, c004, c004 c005 from tbl002;
create view v_t04 as select c001, c002, c002 || ' ' || coalesce(c003, '') c002_cn, c003, c004, c005, c006 from tbl004;
create view v_t05 as select s.*, r.c002 c010_no, r.c003 c010_name from tbl005 s left join tbl020 r on r.c001 = s.c010;
create view v_sysmenulist as select m.c001 mc001, m.c002 mc002, m.c002 || ' ' || coalesce(m.c003, '') mc002_cn,
  m.c003 mc003, m.c004 mc004, m.c005 mc005, s.c001 sc001, s.c002 sc002, m.c002 || ' ' || coalesce(m.c003, '') sc002_main_cn,
  s.c003 sc003, s.c003 || ' ' || coalesce(s.c004, '') sc003_sub_cn, s.c004 sc004, s.c005 sc005, s.c006 sc006,
  s.c007 sc007, s.c010 sc010 from tbl004 m left join tbl005 s on s.c002 = m.c002;
create view v_t07 as select c001, c002, c002 || ' ' || coalesce(c003, '') c002_name, c003, c004, c005 from tbl007;
create view v_t08 as select p.*, g.c002 c002_no, p.c003 c003_no from tbl008 p join tbl007 g on g.c001 = p.c002;
create view v_t09 as select ur.c001, ur.c002, u.c002 c002_no, u.c004 c002_name, ur.c003, g.c002 c003_no,
  g.c002 || ' ' || coalesce(g.c003, '') c003_name, ur.c004
  from tbl009 ur join tbl001 u on u.c001 = ur.c002 join tbl007 g on g.c001 = ur.c003;
-- the rights of a user through the active roles, per screen code
create view v_userrolepermissions as select u.c001 userid, u.c002 userno, p.c003 winformno,
  p.c004 c004_new, p.c005 c005_modify, p.c006 c006_search, p.c007 c007_delete, p.c008 c008_print,
  p.c009 c009_import, p.c010 c010_export
  from tbl001 u join tbl009 ur on ur.c002 = u.c001 join tbl007 g on g.c001 = ur.c003 and g.c004 = '1'
  join tbl008 p on p.c002 = g.c001;
create view v_t10 as select l.*, u.c002 c002_no, u.c004 c002_name, d.c002 || ' ' || coalesce(d.c003, '') c002_dept
  from tbl010 l left join tbl001 u on u.c001 = l.c002 left join tbl002 d on d.c001 = u.c005;
create view v_t11 as select r.*, r.c002 c002_no, case r.c005 when '1' then '可用' else '停用' end c005_name from tbl011 r;
create view v_t14 as select * from tbl014;
create view v_machinelist as select l.c001 lineid, l.c002 || ' ' || coalesce(l.c003, '') linedesc, s.c001 machineid,
  s.c003 machineno, s.c004 machinename, s.c005 processid, r.c002 || ' ' || coalesce(r.c003, '') processdesc,
  s.c007 usecomputer from tbl030 l left join tbl031 s on s.c002 = l.c001 left join tbl020 r on r.c001 = s.c005;
create view v_t22 as select k.c001 id, s.c003 || ' ' || coalesce(s.c004, '') machinedesc,
  l.c002 || ' ' || coalesce(l.c003, '') linedesc, r.c002 || ' ' || coalesce(r.c003, '') routedesc,
  a.c002 || ' ' || coalesce(a.c004, '') lockeduserdesc, k.c004 lockedtime, k.c007 lockedpc,
  b.c002 || ' ' || coalesce(b.c004, '') unlockeduserdesc, k.c006 unlockedtime
  from tbl022 k join tbl031 s on s.c001 = k.c002 left join tbl030 l on l.c001 = s.c002
  left join tbl020 r on r.c001 = s.c005 left join tbl001 a on a.c001 = k.c003 left join tbl001 b on b.c001 = k.c005;

---------------------------------------------------------------- start: session, server id, shift
-- records the session of a user on a computer for Z001 as SQL Server did: a global temp table
-- ##<db>_<user no>_<computer> (the stand-in keeps it in schema tempdb while this session lives) holding
-- its row; @Return 0 when it exists or the licensed user count (@RoleID) allows one more, else 1
create function usp_userpermissions(p_userid text, p_username text, p_userdeptname text, p_computername text,
  p_computerip text, p_computermac text, p_logintime text, p_roleid integer, inout p_return integer default null)
language plpgsql as $$
declare t text := lower(left('##' || current_database() || '_' || p_userid || '_' || p_computername, 63));
  n integer := (select count(*) from tempdb.sysobjects where name like '##' || current_database() || '%');
begin
  if to_regclass(format('tempdb.%I', t)) is null then
    if n >= p_roleid then p_return := 1; return; end if;
    execute format('create table tempdb.%I ("User Name" varchar(100), "Department Name" varchar(50), "Computer Name" '
      'varchar(50), "Computer IP" varchar(50), "Computer MAC" varchar(50), "Login Time" varchar(19))', t);
    perform tsql.own(t);
    execute format('insert into tempdb.%I values ($1, $2, $3, $4, $5, $6)', t)
      using p_username, p_userdeptname, p_computername, p_computerip, p_computermac, p_logintime;
  end if;
  p_return := 0;
end $$;

-- with @RoleID 100: the server id in @UserRole, 12 hex digits of the cluster's system identifier
create function usp_userrolepermissions(p_userid integer default null, p_roleid integer default null,
  p_formcode text default null, inout p_userrole text default null, inout p_return text default null)
language plpgsql as $$
begin
  if p_roleid = 100 then
    select upper(right(lpad(to_hex(system_identifier), 16, '0'), 12)) into p_userrole from pg_control_system();
    p_return := 'OK';
  end if;
end $$;

-- the current shift of tbl032 (start/end 'HH:mm:ss', an end not after the start is the next day)
-- as 'yyyy-MM-dd HH:mm:ss'; the whole day when no shift holds the current time
create function fn_getworktime() returns table(wkbegintime text, wkendtime text) language sql stable as $$
  select to_char(b, 'YYYY-MM-DD HH24:MI:SS'), to_char(e, 'YYYY-MM-DD HH24:MI:SS') from (
    select 0 k, b, b + (w.c004::time - w.c003::time) + case when w.c004::time <= w.c003::time
      then interval '1 day' else interval '0' end e
    from tbl032 w, lateral (select localtimestamp::date - (localtimestamp::time < w.c003::time)::int + w.c003::time b) x
    union all select 1, current_date, current_date + time '23:59:59') s
  where localtimestamp <= e order by k, b desc limit 1 $$;

-- a new lock (tbl022 row) locks its station (tbl031.c006 '0'); setting the unlock time unlocks it
create function tbl022_lock() returns trigger language plpgsql as $$
begin
  update tbl031 set c006 = case when coalesce(new.c006, '') = '' then '0' else '1' end where c001 = new.c002;
  return null;
end $$;
create trigger tbl022_lock after insert or update on tbl022 for each row execute function tbl022_lock();

---------------------------------------------------------------- B003 users (@c005 = department code)
create function usp_inserttbl001(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
begin
  if exists (select 1 from tbl001 where c002 = p_c002) then p_return := '用戶名[' || p_c002 || ']已存在!'; return; end if;
  insert into tbl001(c002, c003, c004, c005, c006, c007) values (p_c002, p_c003, p_c004,
    (select c001 from tbl002 where c002 = p_c005), p_c006, p_c007) returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl001(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text,
  p_c007 integer, inout p_return text default null) language plpgsql as $$
begin
  if exists (select 1 from tbl001 where c002 = p_c002 and c001 <> p_c001) then
    p_return := '用戶名[' || p_c002 || ']已存在!'; return; end if;
  update tbl001 set c002 = p_c002, c003 = p_c003, c004 = p_c004, c005 = (select c001 from tbl002 where c002 = p_c005),
    c006 = p_c006, c007 = p_c007 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl001(p_c002 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl001 where c002 = p_c002;
  p_return := case when found then 'OK' else '用戶名[' || p_c002 || ']不存在!' end;
end $$;

---------------------------------------------------------------- C002 departments
create function usp_inserttbl002(p_c002 text, p_c003 text, p_c004 text, p_c005 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
begin
  if exists (select 1 from tbl002 where c002 = p_c002) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  insert into tbl002(c002, c003, c004, c005) values (p_c002, p_c003, p_c004, p_c005) returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl002(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 integer,
  inout p_return text default null) language plpgsql as $$
begin
  if exists (select 1 from tbl002 where c002 = p_c002 and c001 <> p_c001) then
    p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  update tbl002 set c002 = p_c002, c003 = p_c003, c004 = p_c004, c005 = p_c005 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl002(p_c002 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl002 where c002 = p_c002;
  p_return := case when found then 'OK' else '編號[' || p_c002 || ']不存在!' end;
end $$;

---------------------------------------------------------------- A001 main menus (delete removes their entries)
create function usp_inserttbl004(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
begin
  if exists (select 1 from tbl004 where c002 = p_c002) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  insert into tbl004(c002, c003, c004, c005, c006) values (p_c002, p_c003, p_c004, p_c005, p_c006) returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl004(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 integer,
  inout p_return text default null) language plpgsql as $$
begin
  if exists (select 1 from tbl004 where c002 = p_c002 and c001 <> p_c001) then
    p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  update tbl004 set c002 = p_c002, c003 = p_c003, c004 = p_c004, c005 = p_c005, c006 = p_c006 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl004(p_c002 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl004 where c002 = p_c002;
  p_return := case when found then 'OK' else '編號[' || p_c002 || ']不存在!' end;
end $$;

---------------------------------------------------------------- A002 menu entries (@c002 = main menu code)
create function usp_inserttbl005(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 text,
  p_c008 integer, p_c010 integer, inout p_c001 integer default null, inout p_return text default null)
language plpgsql as $$
begin
  if exists (select 1 from tbl005 where c003 = p_c003) then p_return := '編號[' || p_c003 || ']已存在!'; return; end if;
  insert into tbl005(c002, c003, c004, c005, c006, c007, c008, c010)
    values (p_c002, p_c003, p_c004, p_c005, p_c006, p_c007, p_c008, p_c010) returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl005(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text,
  p_c007 text, p_c008 integer, p_c010 integer, inout p_return text default null) language plpgsql as $$
begin
  if exists (select 1 from tbl005 where c003 = p_c003 and c001 <> p_c001) then
    p_return := '編號[' || p_c003 || ']已存在!'; return; end if;
  update tbl005 set c002 = p_c002, c003 = p_c003, c004 = p_c004, c005 = p_c005, c006 = p_c006, c007 = p_c007,
    c008 = p_c008, c010 = p_c010 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl005(p_c003 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl005 where c003 = p_c003;
  p_return := case when found then 'OK' else '編號[' || p_c003 || ']不存在!' end;
end $$;

---------------------------------------------------------------- B002 a role's rights on a screen (@chk '0' grant, '1' revoke)
create function usp_savetbl008(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 text,
  p_c008 text, p_c009 text, p_c010 text, p_c011 integer, p_chk text, inout p_return text default null)
language plpgsql as $$
declare r integer := (select c001 from tbl007 where c002 = p_c002);
begin
  if r is null then p_return := '角色[' || p_c002 || ']不存在!'; return; end if;
  if p_chk = '1' then
    delete from tbl008 where c002 = r and c003 = p_c003;
  else
    insert into tbl008(c002, c003, c004, c005, c006, c007, c008, c009, c010, c011)
      values (r, p_c003, p_c004, p_c005, p_c006, p_c007, p_c008, p_c009, p_c010, p_c011)
      on conflict (c002, c003) do update set c004 = excluded.c004, c005 = excluded.c005, c006 = excluded.c006,
        c007 = excluded.c007, c008 = excluded.c008, c009 = excluded.c009, c010 = excluded.c010, c011 = excluded.c011;
  end if;
  p_return := 'OK';
end $$;

---------------------------------------------------------------- B004 a user's roles (by user no and role code)
create function usp_inserttbl009(p_c002 text, p_c003 text, p_c004 integer, inout p_return text default null)
language plpgsql as $$
begin
  insert into tbl009(c002, c003, c004) select u.c001, g.c001, p_c004 from tbl001 u, tbl007 g
    where u.c002 = p_c002 and g.c002 = p_c003 on conflict do nothing;
  p_return := case when found then 'OK' else '角色[' || p_c003 || ']已添加!' end;
end $$;
create function usp_deletetbl009(p_c002 text, p_c003 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl009 ur using tbl001 u, tbl007 g
    where u.c001 = ur.c002 and g.c001 = ur.c003 and u.c002 = p_c002 and g.c002 = p_c003;
  p_return := case when found then 'OK' else '角色[' || p_c003 || ']不存在!' end;
end $$;

---------------------------------------------------------------- C001 report templates of a screen
create function usp_inserttbl011(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
begin
  if exists (select 1 from tbl011 where c002 = p_c002 and c003 = p_c003) then
    p_return := '報表編號[' || p_c003 || ']已存在!'; return; end if;
  insert into tbl011(c002, c003, c004, c005, c006) values (p_c002, p_c003, p_c004, p_c005, p_c006) returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl011(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 integer,
  inout p_return text default null) language plpgsql as $$
begin
  if exists (select 1 from tbl011 where c002 = p_c002 and c003 = p_c003 and c001 <> p_c001) then
    p_return := '報表編號[' || p_c003 || ']已存在!'; return; end if;
  update tbl011 set c002 = p_c002, c003 = p_c003, c004 = p_c004, c005 = p_c005, c006 = p_c006 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl011(p_c002 text, p_c003 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl011 where c002 = p_c002 and c003 = p_c003;
  p_return := case when found then 'OK' else '報表編號[' || p_c003 || ']不存在!' end;
end $$;

---------------------------------------------------------------- seed rows
insert into tbl002(c002, c003) values ('D01', '資訊部');
insert into tbl001(c002, c003, c004, c005) values ('admin', 'admin', '系統管理員', (select c001 from tbl002));
insert into tbl007(c002, c003) values ('R01', '系統管理員');
insert into tbl009(c002, c003) select u.c001, g.c001 from tbl001 u, tbl007 g;
insert into tbl004(c002, c003) values ('A', '系統設置'), ('B', '用戶權限'), ('C', '基本資料'), ('D', '錫膏鋼網'),
  ('E', '料架管理'), ('F', '物料管理'), ('G', '工單管理'), ('H', '生產作業'), ('I', '重工管理'), ('J', '維修管理'),
  ('K', '出貨管理'), ('L', '報表查詢'), ('Z', '系統日誌');
-- one entry per screen code; H003 is served by class H002 and D003 (paste mixing) by class D002
insert into tbl005(c002, c003, c004, c006) select left(c, 1), c, n,
  case c when 'H003' then 'H002' when 'D003' then 'D002' else c end from (values
  ('A001', '主菜單設置'), ('A002', '明細菜單'), ('A003', '公司信息設置'), ('A005', '軟件註冊'),
  ('A006', '工作站環境參數設置'), ('A007', '工作站解除鎖定'), ('B002', '角色權限設置'), ('B003', '用戶名稱設置'),
  ('B004', '用戶角色設置'), ('C001', '報表設置'), ('C002', '部門資料設置'), ('C003', '條碼編碼規範設置'),
  ('C004', '業務夥伴設置'), ('C005', '機種設置'), ('C006', '工藝別設置'), ('C007', '工藝流程設置'),
  ('C008', '不良代碼設置'), ('C009', '料號設置'), ('C010', 'BOM設置'), ('C011', '料棧表設置'), ('C012', '線別資料'),
  ('C014', '班別設置'), ('D001', '錫膏資料設置'), ('D002', '錫膏回溫'), ('D003', '錫膏攪拌'), ('D004', '鋼網資料'),
  ('D005', '刮刀資料'), ('E001', '料架資料'), ('E002', '料架保養'), ('F001', '物料標籤製作'), ('G001', '工單維護'),
  ('G002', '工單條碼明細'), ('H001', '條碼過帳作業'), ('H002', '錫膏印刷-錫膏'), ('H003', '錫膏印刷-錫膏鋼網刮刀'),
  ('H005', '上料作業'), ('H014', '包裝作業'), ('H015', '包裝-拆拼箱作業'), ('I001', '重工工單工藝流程設置'),
  ('I002', '重工工單更換條碼'), ('I003', '重工作業管理'), ('J001', '維修維護'), ('K001', '出貨單維護'),
  ('K002', '出貨維護'), ('L001', '條碼過帳記錄'), ('L002', '工單WIP過帳信息'), ('L003', '維修資料查詢'),
  ('L004', '過帳信息查詢'), ('L005', '包裝信息查詢'), ('L006', '重工信息查詢'), ('L008', '物料信息查詢'),
  ('L009', '上料信息查詢'), ('Z001', '當前在線用戶'), ('Z002', '用戶登錄日誌')) v(c, n);
-- the administrator's role holds every right on every screen
insert into tbl008(c002, c003, c004, c005, c006, c007, c008, c009, c010)
  select g.c001, s.c003, '1', '1', '1', '1', '1', '1', '1' from tbl007 g, tbl005 s;
-- code lists: 1 squeegee types, 2 barcode rule parts (C003), 4 work-order types (D03 rework),
-- 5 rework kinds (I003), 7 repair states (G01 open, G04 left out of the lists), 8 partner categories
insert into tbl014(c003, c004, c002) values (1, 'A01', '金屬刮刀'), (1, 'A02', '膠刮刀'),
  (2, 'B01', '年'), (2, 'B02', '月'), (2, 'B03', '日'), (2, 'B04', '流水號'), (2, 'B05', '週'), (2, 'B06', '固定字符'),
  (2, 'B07', '客戶代碼'), (2, 'B08', '機種代碼'), (2, 'B09', '校驗碼'),
  (4, 'D01', '正常工單'), (4, 'D02', '試產工單'), (4, 'D03', '重工工單'), (5, 'E01', '條碼重工'), (5, 'E02', '箱號重工'),
  (7, 'G01', '待維修'), (7, 'G02', '維修OK'), (7, 'G03', '報廢'), (7, 'G04', '已取消'), (8, 'H01', '客戶'), (8, 'H02', '供應商');
