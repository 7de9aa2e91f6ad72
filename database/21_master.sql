-- Master data: views, procedures (usp_* as functions: @RETURN 'OK' or the message shown) and seed rows.

-- true when table t has another row (c001 <> id) whose c002 is code
create function m_dup(t text, code text, id integer default 0) returns boolean language plpgsql as $$
declare r boolean;
begin
  execute format('select exists(select 1 from %I where c002 = $1 and c001 <> $2)', t) into r using code, coalesce(id, 0);
  return r;
end $$;

-- c001 of a partner code of one category (H01 customer, H02 supplier), of a model no
create function m_partner(code text, cat text) returns integer language sql as
  $$ select c001 from tbl017 where c002 = code and c003 = cat $$;
create function m_model(code text) returns integer language sql as $$ select c001 from tbl019 where c002 = code $$;

---------------------------------------------------------------- views
create view v_t23 as select b.c001, a.c002 c002_no, a.c002 || ' ' || coalesce(a.c003, '') c002_name,
  b.c003, b.c004, b.c005, b.c006, b.c007 from tbl020 a left join tbl023 b on b.c002 = a.c001::text;
create view v_t25 as select a.*, m.c002 c002_no, m.c003 c002_name, m.c004 c002_cusname
  from tbl025 a left join tbl019 m on m.c001 = a.c002;
create view v_t28 as select a.*, m.c002 c003_no, m.c003 c003_name, m.c004 c003_cusname, m.c008 c003_remark
  from tbl028 a left join tbl019 m on m.c001 = a.c003;
create view v_t33 as select a.*, p.c002 c003_no, p.c004 c003_name,
  case a.c010 when '1' then '是' else '否' end c010_des, u.c004 c028_name
  from tbl033 a left join tbl017 p on p.c001 = a.c003 left join tbl001 u on u.c001 = a.c028;
create view v_t34 as select a.*, p.c002 c003_no, p.c004 c003_name from tbl034 a left join tbl017 p on p.c001 = a.c003;
create view v_t35 as select a.*, p.c002 c003_no, p.c004 c003_name, k.c002 c010_name
  from tbl035 a left join tbl017 p on p.c001 = a.c003 left join tbl014 k on k.c003 = 1 and k.c004 = a.c010;
create view v_t36 as select a.*, p.c002 c003_no, p.c004 c003_name, case a.c007 when '1' then '是' else '否' end c007_name
  from tbl036 a left join tbl017 p on p.c001 = a.c003;
create view v_t39 as select a.*, p.c002 c003_no, p.c004 c003_name, k.c002 c005_name, m.c002 c006_no,
  m.c005 c006_pkgincount from tbl039 a left join tbl017 p on p.c001 = a.c003
  left join tbl014 k on k.c003 = 4 and k.c004 = a.c005 left join tbl019 m on m.c001 = a.c006;
create view v_t40 as select a.*, w.c002 c002_wono from tbl040 a join tbl039 w on w.c001 = a.c002;
create view v_t45 as select a.*, m.c002 c004_no, m.c004 c004_cusno, p.c002 c008_no, p.c004 c008_name
  from tbl045 a left join tbl019 m on m.c001 = a.c004 left join tbl017 p on p.c001 = a.c008;

---------------------------------------------------------------- C003 barcode rules
create function usp_inserttbl015(p_c002 text, p_c003 integer, p_c004 text, p_c005 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
begin
  if m_dup('tbl015', p_c002) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  insert into tbl015(c002, c003, c004, c005) values (p_c002, p_c003, p_c004, p_c005) returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl015(p_c001 integer, p_c002 text, p_c003 integer, p_c004 text, p_c005 integer,
  inout p_return text default null) language plpgsql as $$
begin
  if m_dup('tbl015', p_c002, p_c001) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  update tbl015 set c002 = p_c002, c003 = p_c003, c004 = p_c004, c005 = p_c005 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
-- also removes the rule's parts and the partners' use of it
create function usp_deletetbl015(p_c002 text, inout p_return text default null) language plpgsql as $$
declare id integer := (select c001 from tbl015 where c002 = p_c002);
begin
  if id is null then p_return := '編號[' || p_c002 || ']不存在!'; return; end if;
  delete from tbl016 where c002 = id;
  delete from tbl018 where c003 = id;
  delete from tbl015 where c001 = id;
  p_return := 'OK';
end $$;

---------------------------------------------------------------- C004 business partners
create function usp_inserttbl017(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
begin
  if m_dup('tbl017', p_c002) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  insert into tbl017(c002, c003, c004, c005, c006) values (p_c002, p_c003, p_c004, p_c005, p_c006) returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl017(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 integer,
  inout p_return text default null) language plpgsql as $$
begin
  if m_dup('tbl017', p_c002, p_c001) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  update tbl017 set c002 = p_c002, c003 = p_c003, c004 = p_c004, c005 = p_c005, c006 = p_c006 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl017(p_c002 text, inout p_return text default null) language plpgsql as $$
declare id integer := (select c001 from tbl017 where c002 = p_c002);
begin
  if id is null then p_return := '編號[' || p_c002 || ']不存在!'; return; end if;
  delete from tbl018 where c002 = id;
  delete from tbl017 where c001 = id;
  p_return := 'OK';
end $$;

---------------------------------------------------------------- C005 models
create function usp_inserttbl019(p_c002 text, p_c003 text, p_c004 text, p_c005 integer, p_c006 integer, p_c007 text,
  p_c008 text, p_c009 integer, inout p_return text default null) language plpgsql as $$
begin
  if m_dup('tbl019', p_c002) then p_return := '機種編號[' || p_c002 || ']已存在!'; return; end if;
  insert into tbl019(c002, c003, c004, c005, c006, c007, c008, c009)
    values (p_c002, p_c003, p_c004, p_c005, p_c006, p_c007, p_c008, p_c009);
  p_return := 'OK';
end $$;
create function usp_updatetbl019(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 integer, p_c006 integer,
  p_c007 text, p_c008 text, p_c009 integer, inout p_return text default null) language plpgsql as $$
begin
  if m_dup('tbl019', p_c002, p_c001) then p_return := '機種編號[' || p_c002 || ']已存在!'; return; end if;
  update tbl019 set c002 = p_c002, c003 = p_c003, c004 = p_c004, c005 = p_c005, c006 = p_c006, c007 = p_c007,
    c008 = p_c008, c009 = p_c009 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
-- also removes the model's process flow
create function usp_deletetbl019(p_c002 text, inout p_return text default null) language plpgsql as $$
declare id integer := m_model(p_c002);
begin
  if id is null then p_return := '機種編號[' || p_c002 || ']不存在!'; return; end if;
  delete from tbl021 where c005 = '0' and c002 = id;
  delete from tbl019 where c001 = id;
  p_return := 'OK';
end $$;

---------------------------------------------------------------- C006 process routes
create function usp_inserttbl020(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 text,
  p_c008 double precision, p_c009 integer, p_c010 double precision, p_c011 text, p_c012 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
begin
  if m_dup('tbl020', p_c002) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  insert into tbl020(c002, c003, c004, c005, c006, c007, c008, c009, c010, c011, c012)
    values (p_c002, p_c003, p_c004, p_c005, p_c006, p_c007, p_c008, p_c009, p_c010, p_c011, p_c012) returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl020(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text,
  p_c007 text, p_c008 double precision, p_c009 integer, p_c010 double precision, p_c011 text, p_c012 integer,
  inout p_return text default null) language plpgsql as $$
declare oc text := (select c002 from tbl020 where c001 = p_c001);
begin
  if m_dup('tbl020', p_c002, p_c001) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  if oc is null then p_return := '資料不存在!'; return; end if;
  update tbl020 set c002 = p_c002, c003 = p_c003, c004 = p_c004, c005 = p_c005, c006 = p_c006, c007 = p_c007,
    c008 = p_c008, c009 = p_c009, c010 = p_c010, c011 = p_c011, c012 = p_c012 where c001 = p_c001;
  p_return := 'OK';
end $$;
-- also removes the route's bad codes and its place in every flow
create function usp_deletetbl020(p_c002 text, inout p_return text default null) language plpgsql as $$
declare id integer := (select c001 from tbl020 where c002 = p_c002);
begin
  if id is null then p_return := '編號[' || p_c002 || ']不存在!'; return; end if;
  delete from tbl023 where c002 = id::text;
  delete from tbl021 where c003 = id;
  delete from tbl020 where c001 = id;
  p_return := 'OK';
end $$;

---------------------------------------------------------------- C008 bad codes (codes are unique over all routes)
-- the route given by its code (the screen's tree key, an import sheet), as the id text tbl023.c002 holds
create function m_route(r text) returns text language sql as $$ select c001::text from tbl020 where c002 = r $$;
create function usp_inserttbl023(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
declare r text := m_route(p_c002);
begin
  if r is null then p_return := '工藝別[' || p_c002 || ']不存在!'; return; end if;
  if exists(select 1 from tbl023 where c003 = p_c003) then p_return := '編號[' || p_c003 || ']已存在!'; return; end if;
  insert into tbl023(c002, c003, c004, c005, c006, c007) values (r, p_c003, p_c004, p_c005, p_c006, p_c007)
    returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl023(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text,
  p_c007 integer, inout p_return text default null) language plpgsql as $$
declare r text := m_route(p_c002);
begin
  if r is null then p_return := '工藝別[' || p_c002 || ']不存在!'; return; end if;
  if exists(select 1 from tbl023 where c003 = p_c003 and c001 <> p_c001) then
    p_return := '編號[' || p_c003 || ']已存在!'; return; end if;
  update tbl023 set c002 = r, c003 = p_c003, c004 = p_c004, c005 = p_c005, c006 = p_c006, c007 = p_c007
    where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl023(p_c003 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl023 where c003 = p_c003;
  p_return := case when found then 'OK' else '編號[' || p_c003 || ']不存在!' end;
end $$;

---------------------------------------------------------------- C009 part numbers
create function usp_inserttbl024(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 integer,
  inout p_return text default null) language plpgsql as $$
begin
  if m_dup('tbl024', p_c002) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  insert into tbl024(c002, c003, c004, c005, c006, c007) values (p_c002, p_c003, p_c004, p_c005, p_c006, p_c007);
  p_return := 'OK';
end $$;
create function usp_updatetbl024(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text,
  p_c007 integer, inout p_return text default null) language plpgsql as $$
begin
  if m_dup('tbl024', p_c002, p_c001) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  update tbl024 set c002 = p_c002, c003 = p_c003, c004 = p_c004, c005 = p_c005, c006 = p_c006, c007 = p_c007
    where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
-- a part still on a BOM or a slot sheet is kept (those screens show every line's part)
create function usp_deletetbl024(p_c002 text, inout p_return text default null) language plpgsql as $$
declare id integer := (select c001 from tbl024 where c002 = p_c002);
begin
  if id is null then p_return := '編號[' || p_c002 || ']不存在!'; return; end if;
  if exists(select 1 from tbl026 where c004 = id) or exists(select 1 from tbl029 where c004 = id) then
    p_return := '料號[' || p_c002 || ']已使用,不能刪除!'; return; end if;
  delete from tbl024 where c001 = id;
  p_return := 'OK';
end $$;

---------------------------------------------------------------- C010 BOMs (one per model)
create function usp_inserttbl025(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
declare m integer := m_model(p_c002);
begin
  if m is null then p_return := '機種編號[' || p_c002 || ']不存在!'; return; end if;
  if exists(select 1 from tbl025 where c002 = m) then p_return := '機種[' || p_c002 || ']的BOM已存在!'; return; end if;
  insert into tbl025(c002, c003, c004, c005, c006) values (m, p_c003, p_c004, p_c005, p_c006) returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl025(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 integer,
  inout p_return text default null) language plpgsql as $$
declare m integer := m_model(p_c002);
begin
  if m is null then p_return := '機種編號[' || p_c002 || ']不存在!'; return; end if;
  if exists(select 1 from tbl025 where c002 = m and c001 <> p_c001) then
    p_return := '機種[' || p_c002 || ']的BOM已存在!'; return; end if;
  update tbl025 set c002 = m, c003 = p_c003, c004 = p_c004, c005 = p_c005, c006 = p_c006 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl025(p_c001 integer, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl026 where c002 = p_c001;
  delete from tbl025 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;

---------------------------------------------------------------- C011 feeder/slot sheets
create function usp_inserttbl028(p_c002 text, p_c003 text, p_c004 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
declare m integer := m_model(p_c003);
begin
  if m_dup('tbl028', p_c002) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  if m is null then p_return := '機種編號[' || p_c003 || ']不存在!'; return; end if;
  insert into tbl028(c002, c003, c004) values (p_c002, m, p_c004) returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl028(p_c001 integer, p_c002 text, p_c003 text, p_c004 integer,
  inout p_return text default null) language plpgsql as $$
declare m integer := m_model(p_c003);
begin
  if m_dup('tbl028', p_c002, p_c001) then p_return := '編號[' || p_c002 || ']已存在!'; return; end if;
  if m is null then p_return := '機種編號[' || p_c003 || ']不存在!'; return; end if;
  update tbl028 set c002 = p_c002, c003 = m, c004 = p_c004 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl028(p_c002 text, inout p_return text default null) language plpgsql as $$
declare id integer := (select c001 from tbl028 where c002 = p_c002);
begin
  if id is null then p_return := '編號[' || p_c002 || ']不存在!'; return; end if;
  delete from tbl029 where c002 = id;
  delete from tbl028 where c001 = id;
  p_return := 'OK';
end $$;

---------------------------------------------------------------- C014 shifts (by name)
create function usp_inserttbl032(p_c002 text, p_c003 text, p_c004 text, p_c005 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
begin
  if m_dup('tbl032', p_c002) then p_return := '班別[' || p_c002 || ']已存在!'; return; end if;
  insert into tbl032(c002, c003, c004, c005) values (p_c002, p_c003, p_c004, p_c005) returning c001 into p_c001;
  p_return := 'OK';
end $$;
create function usp_updatetbl032(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 integer,
  inout p_return text default null) language plpgsql as $$
begin
  if m_dup('tbl032', p_c002, p_c001) then p_return := '班別[' || p_c002 || ']已存在!'; return; end if;
  update tbl032 set c002 = p_c002, c003 = p_c003, c004 = p_c004, c005 = p_c005 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl032(p_c002 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl032 where c002 = p_c002;
  p_return := case when found then 'OK' else '班別[' || p_c002 || ']不存在!' end;
end $$;

---------------------------------------------------------------- D001 solder pastes
create function usp_inserttbl033(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 text,
  p_c008 text, p_c009 text, p_c010 text, p_c011 text, p_c012 text, p_c013 text, p_c014 integer, p_c015 integer,
  p_c016 integer, p_c017 integer, p_c018 integer, p_c019 integer, p_c020 text, p_c028 integer,
  inout p_return text default null) language plpgsql as $$
declare s integer := m_partner(p_c003, 'H02');
begin
  if m_dup('tbl033', p_c002) then p_return := '錫膏編號[' || p_c002 || ']已存在!'; return; end if;
  if s is null then p_return := '供應商編號[' || p_c003 || ']不存在!'; return; end if;
  insert into tbl033(c002, c003, c004, c005, c006, c007, c008, c009, c010, c011, c012, c013, c014, c015, c016, c017,
    c018, c019, c020, c028) values (p_c002, s, p_c004, p_c005, p_c006, p_c007, p_c008, p_c009, p_c010, p_c011, p_c012,
    p_c013, p_c014, p_c015, p_c016, p_c017, p_c018, p_c019, p_c020, p_c028);
  p_return := 'OK';
end $$;
create function usp_updatetbl033(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text,
  p_c007 text, p_c008 text, p_c009 text, p_c010 text, p_c011 text, p_c012 text, p_c013 text, p_c014 integer,
  p_c015 integer, p_c016 integer, p_c017 integer, p_c018 integer, p_c019 integer, p_c020 text, p_c028 integer,
  inout p_return text default null) language plpgsql as $$
declare s integer := m_partner(p_c003, 'H02');
begin
  if m_dup('tbl033', p_c002, p_c001) then p_return := '錫膏編號[' || p_c002 || ']已存在!'; return; end if;
  if s is null then p_return := '供應商編號[' || p_c003 || ']不存在!'; return; end if;
  update tbl033 set c002 = p_c002, c003 = s, c004 = p_c004, c005 = p_c005, c006 = p_c006, c007 = p_c007, c008 = p_c008,
    c009 = p_c009, c010 = p_c010, c011 = p_c011, c012 = p_c012, c013 = p_c013, c014 = p_c014, c015 = p_c015,
    c016 = p_c016, c017 = p_c017, c018 = p_c018, c019 = p_c019, c020 = p_c020, c028 = p_c028,
    c029 = to_char(now(), 'YYYY-MM-DD HH24:MI:SS') where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl033(p_c002 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl033 where c002 = p_c002;
  p_return := case when found then 'OK' else '錫膏編號[' || p_c002 || ']不存在!' end;
end $$;

---------------------------------------------------------------- D004 stencils
create function usp_inserttbl034(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 text,
  p_c008 text, p_c009 text, p_c010 text, p_c011 integer, inout p_return text default null) language plpgsql as $$
declare s integer := m_partner(p_c003, 'H02');
begin
  if m_dup('tbl034', p_c002) then p_return := '鋼網編號[' || p_c002 || ']已存在!'; return; end if;
  if s is null then p_return := '供應商編號[' || p_c003 || ']不存在!'; return; end if;
  insert into tbl034(c002, c003, c004, c005, c006, c007, c008, c009, c010, c011)
    values (p_c002, s, p_c004, p_c005, p_c006, p_c007, p_c008, p_c009, p_c010, p_c011);
  p_return := 'OK';
end $$;
create function usp_updatetbl034(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text,
  p_c007 text, p_c008 text, p_c009 text, p_c010 text, p_c011 integer, inout p_return text default null)
  language plpgsql as $$
declare s integer := m_partner(p_c003, 'H02');
begin
  if m_dup('tbl034', p_c002, p_c001) then p_return := '鋼網編號[' || p_c002 || ']已存在!'; return; end if;
  if s is null then p_return := '供應商編號[' || p_c003 || ']不存在!'; return; end if;
  update tbl034 set c002 = p_c002, c003 = s, c004 = p_c004, c005 = p_c005, c006 = p_c006, c007 = p_c007, c008 = p_c008,
    c009 = p_c009, c010 = p_c010, c011 = p_c011 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl034(p_c002 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl034 where c002 = p_c002;
  p_return := case when found then 'OK' else '鋼網編號[' || p_c002 || ']不存在!' end;
end $$;

---------------------------------------------------------------- D005 squeegees (no type chosen: @c010 not sent)
create function usp_inserttbl035(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 text,
  p_c008 text, p_c009 text, p_c010 text default null, p_c011 text default null, p_c012 text default null,
  p_c013 integer default null, inout p_return text default null) language plpgsql as $$
declare s integer := m_partner(p_c003, 'H02');
begin
  if m_dup('tbl035', p_c002) then p_return := '刮刀編號[' || p_c002 || ']已存在!'; return; end if;
  if s is null then p_return := '供應商編號[' || p_c003 || ']不存在!'; return; end if;
  insert into tbl035(c002, c003, c004, c005, c006, c007, c008, c009, c010, c011, c012, c013)
    values (p_c002, s, p_c004, p_c005, p_c006, p_c007, p_c008, p_c009, p_c010, p_c011, p_c012, p_c013);
  p_return := 'OK';
end $$;
create function usp_updatetbl035(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text,
  p_c007 text, p_c008 text, p_c009 text, p_c010 text default null, p_c011 text default null, p_c012 text default null,
  p_c013 integer default null, inout p_return text default null) language plpgsql as $$
declare s integer := m_partner(p_c003, 'H02');
begin
  if m_dup('tbl035', p_c002, p_c001) then p_return := '刮刀編號[' || p_c002 || ']已存在!'; return; end if;
  if s is null then p_return := '供應商編號[' || p_c003 || ']不存在!'; return; end if;
  update tbl035 set c002 = p_c002, c003 = s, c004 = p_c004, c005 = p_c005, c006 = p_c006, c007 = p_c007, c008 = p_c008,
    c009 = p_c009, c010 = p_c010, c011 = p_c011, c012 = p_c012, c013 = p_c013 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl035(p_c002 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl035 where c002 = p_c002;
  p_return := case when found then 'OK' else '刮刀編號[' || p_c002 || ']不存在!' end;
end $$;

---------------------------------------------------------------- E001 material racks
create function usp_inserttbl036(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 text,
  p_c008 text, p_c009 integer, p_c010 integer, p_c011 text, p_c012 integer, inout p_return text default null)
  language plpgsql as $$
declare s integer := m_partner(p_c003, 'H02');
begin
  if m_dup('tbl036', p_c002) then p_return := '料架編號[' || p_c002 || ']已存在!'; return; end if;
  if s is null then p_return := '供應商編號[' || p_c003 || ']不存在!'; return; end if;
  insert into tbl036(c002, c003, c004, c005, c006, c007, c008, c009, c010, c011, c012)
    values (p_c002, s, p_c004, p_c005, p_c006, p_c007, p_c008, p_c009, p_c010, p_c011, p_c012);
  p_return := 'OK';
end $$;
create function usp_updatetbl036(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text,
  p_c007 text, p_c008 text, p_c009 integer, p_c010 integer, p_c011 text, p_c012 integer,
  inout p_return text default null) language plpgsql as $$
declare s integer := m_partner(p_c003, 'H02');
begin
  if m_dup('tbl036', p_c002, p_c001) then p_return := '料架編號[' || p_c002 || ']已存在!'; return; end if;
  if s is null then p_return := '供應商編號[' || p_c003 || ']不存在!'; return; end if;
  update tbl036 set c002 = p_c002, c003 = s, c004 = p_c004, c005 = p_c005, c006 = p_c006, c007 = p_c007, c008 = p_c008,
    c009 = p_c009, c010 = p_c010, c011 = p_c011, c012 = p_c012 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl036(p_c002 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl036 where c002 = p_c002;
  p_return := case when found then 'OK' else '料架編號[' || p_c002 || ']不存在!' end;
end $$;

---------------------------------------------------------------- G001 work orders
create function usp_inserttbl039(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 text,
  p_c008 text, p_c009 integer, p_c010 integer, inout p_return text default null) language plpgsql as $$
declare c integer := m_partner(p_c003, 'H01'); m integer := m_model(p_c006);
begin
  if m_dup('tbl039', p_c002) then p_return := '工單編號[' || p_c002 || ']已存在!'; return; end if;
  if c is null then p_return := '客戶編號[' || p_c003 || ']不存在!'; return; end if;
  if m is null then p_return := '機種編號[' || p_c006 || ']不存在!'; return; end if;
  insert into tbl039(c002, c003, c004, c005, c006, c007, c008, c009, c010)
    values (p_c002, c, p_c004, p_c005, m, p_c007, p_c008, p_c009, p_c010);
  p_return := 'OK';
end $$;
create function usp_updatetbl039(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text,
  p_c007 text, p_c008 text, p_c009 integer, p_c010 integer, inout p_return text default null) language plpgsql as $$
declare c integer := m_partner(p_c003, 'H01'); m integer := m_model(p_c006);
begin
  if m_dup('tbl039', p_c002, p_c001) then p_return := '工單編號[' || p_c002 || ']已存在!'; return; end if;
  if c is null then p_return := '客戶編號[' || p_c003 || ']不存在!'; return; end if;
  if m is null then p_return := '機種編號[' || p_c006 || ']不存在!'; return; end if;
  update tbl039 set c002 = p_c002, c003 = c, c004 = p_c004, c005 = p_c005, c006 = m, c007 = p_c007, c008 = p_c008,
    c009 = p_c009, c010 = p_c010 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
-- also removes the order's barcode ranges and rework flow
create function usp_deletetbl039(p_c002 text, inout p_return text default null) language plpgsql as $$
declare id integer := (select c001 from tbl039 where c002 = p_c002);
begin
  if id is null then p_return := '工單編號[' || p_c002 || ']不存在!'; return; end if;
  delete from tbl040 where c002 = id;
  delete from tbl021 where c005 = '1' and c002 = id;
  delete from tbl039 where c001 = id;
  p_return := 'OK';
end $$;

---------------------------------------------------------------- G002 barcode ranges (ranges of one length must not overlap)
create function usp_inserttbl040(p_c002 text, p_c003 text, p_c004 text, p_c005 integer, p_c006 integer, p_c007 integer,
  inout p_return text default null) language plpgsql as $$
declare w integer := (select c001 from tbl039 where c002 = p_c002);
begin
  if w is null then p_return := '工單編號[' || p_c002 || ']不存在!'; return; end if;
  if exists(select 1 from tbl040 where c005 = p_c005 and c003 <= p_c004 and c004 >= p_c003) then
    p_return := '條碼區間[' || p_c003 || '~' || p_c004 || ']與已有區間重疊!'; return; end if;
  insert into tbl040(c002, c003, c004, c005, c006, c007) values (w, p_c003, p_c004, p_c005, p_c006, p_c007);
  p_return := 'OK';
end $$;
create function usp_deletetbl040(p_c002 text, p_c003 text, p_c004 text, inout p_return text default null)
  language plpgsql as $$
begin
  delete from tbl040 where c003 = p_c003 and c004 = p_c004 and c002 = (select c001 from tbl039 where c002 = p_c002);
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;

---------------------------------------------------------------- K001 shipment orders
create function usp_inserttbl045(p_c002 text, p_c003 text, p_c004 text, p_c005 integer, p_c006 text, p_c007 text,
  p_c008 text, p_c009 text, p_c010 text, p_c011 integer, inout p_return text default null) language plpgsql as $$
declare m integer := m_model(p_c004); c integer := m_partner(p_c008, 'H01');
begin
  if m_dup('tbl045', p_c002) then p_return := '出貨單號[' || p_c002 || ']已存在!'; return; end if;
  if m is null then p_return := '機種編號[' || p_c004 || ']不存在!'; return; end if;
  if c is null then p_return := '客戶編號[' || p_c008 || ']不存在!'; return; end if;
  insert into tbl045(c002, c003, c004, c005, c006, c007, c008, c009, c010, c011)
    values (p_c002, p_c003, m, p_c005, p_c006, p_c007, c, p_c009, p_c010, p_c011);
  p_return := 'OK';
end $$;
create function usp_updatetbl045(p_c001 integer, p_c002 text, p_c003 text, p_c004 text, p_c005 integer, p_c006 text,
  p_c007 text, p_c008 text, p_c009 text, p_c010 text, p_c011 integer, inout p_return text default null)
  language plpgsql as $$
declare m integer := m_model(p_c004); c integer := m_partner(p_c008, 'H01');
begin
  if m_dup('tbl045', p_c002, p_c001) then p_return := '出貨單號[' || p_c002 || ']已存在!'; return; end if;
  if m is null then p_return := '機種編號[' || p_c004 || ']不存在!'; return; end if;
  if c is null then p_return := '客戶編號[' || p_c008 || ']不存在!'; return; end if;
  update tbl045 set c002 = p_c002, c003 = p_c003, c004 = m, c005 = p_c005, c006 = p_c006, c007 = p_c007, c008 = c,
    c009 = p_c009, c010 = p_c010, c011 = p_c011 where c001 = p_c001;
  p_return := case when found then 'OK' else '資料不存在!' end;
end $$;
create function usp_deletetbl045(p_c002 text, inout p_return text default null) language plpgsql as $$
begin
  delete from tbl045 where c002 = p_c002;
  p_return := case when found then 'OK' else '出貨單號[' || p_c002 || ']不存在!' end;
end $$;

---------------------------------------------------------------- seed: BOM units
insert into tbl027(c002) values ('PCS'), ('KG'), ('G'), ('M'), ('L');
