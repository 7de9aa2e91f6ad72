-- Shop floor: postings and their route rules, solder paste, racks, material labels, feeder loading,
-- packing and shipping, rework and repair (usp_* as functions: @RETURN 'OK' or the message shown).

create function s_now() returns text language sql as $$ select to_char(localtimestamp, 'YYYY-MM-DD HH24:MI:SS') $$;
create function s_route(r integer) returns text language sql as $$ select c002 from tbl020 where c001 = r $$;
create function s_user(u integer) returns text language sql as $$ select c004 from tbl001 where c001 = u $$;
-- the work order of a barcode: its production row, else the order whose barcode range holds it
create function s_wo(b text) returns integer language sql as $$
  select coalesce((select c003 from tbl041 where c002 = b), (select c002 from tbl040 where c005 = length(b)
    and b collate "C" between c003 and c004 order by c001 limit 1)) $$;
-- the process flow of a work order: its rework flow for a rework order (D03), else its model's flow
create function s_flow(w integer) returns table(route integer, seq integer) language sql as $$
  select f.c003, f.c004 from tbl039 o join tbl021 f on (o.c005 = 'D03' and f.c005 = '1' and f.c002 = o.c001)
    or (o.c005 is distinct from 'D03' and f.c005 = '0' and f.c002 = o.c006) where o.c001 = w $$;
-- a new number: prefix and the next 4-digit serial among the numbers of the list that have it
create function s_next(pre text, nos text[]) returns text language sql as $$
  select pre || lpad((coalesce(max(substr(n, length(pre) + 1)::integer), 0) + 1)::text, 4, '0')
  from unnest(nos) n where n like pre || '%' and substr(n, length(pre) + 1) ~ '^[0-9]+$' $$;

---------------------------------------------------------------- routes and posting
-- 'OK' when barcode b may be posted (NG when ng) at station st on route rt, else the reason
create function s_chk(b text, st integer, rt integer, ng boolean default false) returns text language plpgsql as $$
declare r tbl020; x tbl041; w integer; s integer; ls integer; nx text;
begin
  if coalesce(b, '') = '' then return '請輸入條碼編號!'; end if;
  if not exists(select 1 from tbl031 where c001 = st) then return '請確認當前工做站資料是否存在!'; end if;
  if exists(select 1 from tbl031 where c001 = st and c006 = '0') then return '當前工作站已被鎖定,請解鎖後使用!'; end if;
  select * into r from tbl020 where c001 = rt and c011 = '1';
  if r.c001 is null then return '請確認此工藝別是否設置OK!'; end if;
  if exists(select 1 from tbl031 where c001 = st and c005 <> rt) then return '工作站的工藝別不是[' || r.c002 || ']!'; end if;
  w := s_wo(b);
  if w is null then return '條碼[' || b || ']不屬於任何工單!'; end if;
  if exists(select 1 from tbl047 where c004 = b) then return '條碼[' || b || ']已更換為重工條碼!'; end if;
  select min(f.seq) into s from s_flow(w) f where f.route = rt;
  if s is null then return '工藝別[' || r.c002 || ']不在條碼[' || b || ']的工藝流程中!'; end if;
  if ng and r.c007 = '0' then return '工藝別[' || r.c002 || ']不能過帳NG!'; end if;
  select * into x from tbl041 where c002 = b;
  if exists(select 1 from tbl046 where c003 = x.c006) then return '條碼[' || b || ']已出貨!'; end if;
  if exists(select 1 from tbl043 h join tbl042 p on p.c001 = h.c003 where p.c002 = b and h.c004 = 'G01') then
    return '條碼[' || b || ']不良,請先維修!'; end if;
  if exists(select 1 from tbl043 h join tbl042 p on p.c001 = h.c003 where p.c002 = b and h.c004 = 'G03') then
    return '條碼[' || b || ']已報廢!'; end if;
  if x.c011 is not null then  -- after a repair or a rework it goes back to the route chosen there
    return case when x.c011 = rt then 'OK' else '條碼[' || b || ']應返回工藝別[' || s_route(x.c011) || ']!' end;
  end if;
  select min(f.seq) into ls from s_flow(w) f where f.route = x.c004;
  if s = ls and r.c006 = '1' then return 'OK'; end if;
  if s <= coalesce(ls, 0) then return '條碼[' || b || ']已過工藝別[' || r.c002 || ']!'; end if;
  -- every route between the last one and this one must have been passed, unless it is sampled (c004 '1')
  select t.c002 into nx from s_flow(w) f join tbl020 t on t.c001 = f.route
    where f.seq > coalesce(ls, 0) and f.seq < s and t.c004 is distinct from '1' order by f.seq limit 1;
  if nx is not null then return '條碼[' || b || ']應先過工藝別[' || nx || ']!'; end if;
  return 'OK';
end $$;
-- 'OK' when paste jar t is open and still usable, else the reason
create function s_tin(t text) returns text language plpgsql as $$
declare p tbl033;
begin
  select * into p from tbl033 where c002 = t;
  if p.c001 is null then return '錫膏編號[' || t || ']不存在!'; end if;
  if p.c027 is null then return '錫膏[' || t || ']還未開封!'; end if;
  if coalesce(p.c019, 0) > 0 and localtimestamp > p.c027::timestamp + p.c019 * interval '1 hour' then
    return '錫膏[' || t || ']已超過使用時間!'; end if;
  return 'OK';
end $$;
-- records a checked posting; returns its id
create function s_post(b text, st integer, rt integer, u integer, state text, tin text default null,
  sheel text default null, scr text default null, pkg text default null) returns integer language plpgsql as $$
declare w integer := s_wo(b); id integer; t text := s_now();
begin
  tin := nullif(tin, ''); sheel := nullif(sheel, ''); scr := nullif(scr, '');
  insert into tbl042(c002, c003, c004, c005, c006, c007, c008, c009, c010, c011, c012)
    values (b, st, rt, w, state, u, t, tin, sheel, scr, pkg) returning c001 into id;
  insert into tbl041 as x (c002, c003, c004, c005, c006, c007, c008, c009, c010, c012)
    values (b, w, rt, state, pkg, tin, (select c027 from tbl033 where c002 = tin), sheel, scr, t)
  on conflict (c002) do update set c004 = rt, c005 = state, c011 = null, c012 = t, c006 = coalesce(pkg, x.c006),
    c007 = coalesce(tin, x.c007), c008 = coalesce(excluded.c008, x.c008), c009 = coalesce(sheel, x.c009),
    c010 = coalesce(scr, x.c010);
  return id;
end $$;
-- an NG posting opens a repair (G01); its id is where the bad codes go (tbl044.c002)
create function s_postng(b text, st integer, rt integer, u integer, tin text default null, sheel text default null,
  scr text default null) returns integer language plpgsql as $$
declare id integer;
begin
  insert into tbl043(c003) values (s_post(b, st, rt, u, 'NG', tin, sheel, scr)) returning c001 into id;
  update tbl043 set c002 = 'R' || to_char(localtimestamp, 'YYMMDD') || lpad(id::text, 6, '0') where c001 = id;
  return id;
end $$;
-- the paste, stencil and squeegee of a print post (stencil and squeegee only when given)
create function s_tools(tin text, sheel text, scr text) returns text language sql as $$
  select case when s_tin(tin) <> 'OK' then s_tin(tin)
    when coalesce(sheel, '') <> '' and not exists(select 1 from tbl034 where c002 = sheel) then '鋼網[' || sheel || ']不存在!'
    when coalesce(scr, '') <> '' and not exists(select 1 from tbl035 where c002 = scr) then '刮刀[' || scr || ']不存在!'
    else 'OK' end $$;

create function usp_chkbarcoderoute(p_barcode text, p_machineid integer, p_routeid integer,
  inout p_return text default null) language sql as $$ select s_chk(p_barcode, p_machineid, p_routeid) $$;
create function usp_savetbl042_ok(p_c002 text, p_c003 integer, p_c004 integer, p_c007 integer,
  inout p_return text default null) language plpgsql as $$
begin
  p_return := s_chk(p_c002, p_c003, p_c004);
  if p_return = 'OK' then perform s_post(p_c002, p_c003, p_c004, p_c007, 'OK'); end if;
end $$;
create function usp_savetbl042_ng(p_c002 text, p_c003 integer, p_c004 integer, p_c007 integer,
  inout p_c001_err_id integer default null, inout p_return text default null) language plpgsql as $$
begin
  p_return := s_chk(p_c002, p_c003, p_c004, true);
  if p_return = 'OK' then p_c001_err_id := s_postng(p_c002, p_c003, p_c004, p_c007); end if;
end $$;
create function usp_savetbl042_ok_tinsheelscraper(p_c002 text, p_c003 integer, p_c004 integer, p_c007 integer,
  p_tinno text, p_sheelno text default '', p_scraperno text default '', inout p_return text default null)
  language plpgsql as $$
begin
  p_return := s_tools(p_tinno, p_sheelno, p_scraperno);
  if p_return = 'OK' then p_return := s_chk(p_c002, p_c003, p_c004); end if;
  if p_return = 'OK' then perform s_post(p_c002, p_c003, p_c004, p_c007, 'OK', p_tinno, p_sheelno, p_scraperno); end if;
end $$;
create function usp_savetbl042_ng_tinsheelscraper(p_c002 text, p_c003 integer, p_c004 integer, p_c007 integer,
  p_tinno text, p_sheelno text default '', p_scraperno text default '', inout p_c001_err_id integer default null,
  inout p_return text default null) language plpgsql as $$
begin
  p_return := s_tools(p_tinno, p_sheelno, p_scraperno);
  if p_return = 'OK' then p_return := s_chk(p_c002, p_c003, p_c004, true); end if;
  if p_return = 'OK' then p_c001_err_id := s_postng(p_c002, p_c003, p_c004, p_c007, p_tinno, p_sheelno, p_scraperno); end if;
end $$;

-- locks station c002 (the screen found too many NG; the new tbl022 row locks tbl031); 'OK' when it was not locked yet
create function usp_inserttbl022(p_c002 integer, p_c003 integer, p_c007 text, inout p_return text default null)
  language plpgsql as $$
begin
  if exists(select 1 from tbl031 where c001 = p_c002 and c006 = '0') then p_return := '工作站已被鎖定!'; return; end if;
  insert into tbl022(c002, c003, c007) values (p_c002, p_c003, p_c007);
  p_return := 'OK';
end $$;

create view v_t42 as select p.c001 id, p.c002 barcode, w.c002 wono, m.c002 womodelno, l.c002 machinelineno,
  l.c003 machinelinename, s.c003 machineno, s.c004 machinename, r.c002 currentrouteno, r.c003 currentroutename,
  p.c006 barcodestate, u.c002 userno, u.c004 username, p.c008 barcodetime, p.c007 userid, p.c003 machineid,
  p.c009 tinno, p.c010 steelno, p.c011 scraperno, p.c012 barcodepkgno
  from tbl042 p left join tbl039 w on w.c001 = p.c005 left join tbl019 m on m.c001 = w.c006
  left join tbl031 s on s.c001 = p.c003 left join tbl030 l on l.c001 = s.c002 left join tbl020 r on r.c001 = p.c004
  left join tbl001 u on u.c001 = p.c007;
create view v_t41 as select b.c001 id, b.c002 barcode, w.c002 wono, m.c002 womodelno, b.c007 tinno, b.c008 tinopentime,
  b.c009 steelno, b.c010 scraperno, b.c006 barcodepkgno, r.c002 currentrouteno, b.c005 barcodestate
  from tbl041 b left join tbl039 w on w.c001 = b.c003 left join tbl019 m on m.c001 = w.c006 left join tbl020 r on r.c001 = b.c004;
-- flows with their routes (I001, I003, J001)
create view v_t21 as select f.*, r.c002 c003_no, r.c003 c003_name, r.c005 c003_rework, r.c011 c003_state
  from tbl021 f join tbl020 r on r.c001 = f.c003;
create view v_t21modelprocess as select f.c001, f.c002, f.c003, f.c003_no, f.c003_name, f.c004 c004_sort,
  m.c002 c002_modelno, s_user(f.c006) c006_name, null::varchar(19) c007 from v_t21 f join tbl019 m on m.c001 = f.c002
  where f.c005 = '0';
create view v_t21rewoprocess as select f.c001, f.c002, f.c003, f.c003_no, f.c003_name, f.c004 c004_sort,
  w.c002 c002_wono, s_user(f.c006) c006_name, null::varchar(19) c007 from v_t21 f join tbl039 w on w.c001 = f.c002
  where f.c005 = '1';

---------------------------------------------------------------- solder paste (D002 warming and mixing, H002 opening)
-- 1 warming start, 2 warming end, 3 mixing start, 4 mixing end
create function usp_updatetbl033_tinmix(p_c001 integer, p_uid integer, p_type integer, inout p_begintime text default null,
  inout p_endtime text default null, inout p_return text default null) language plpgsql as $$
declare p tbl033; t timestamp := date_trunc('second', localtimestamp);
begin
  select * into p from tbl033 where c001 = p_c001;
  if p.c001 is null then p_return := '錫膏不存在!'; return; end if;
  if p.c013 is distinct from '1' then p_return := '錫膏[' || p.c002 || ']沒有設置監控回溫、攪拌!'; return; end if;
  p_return := case
    when p_type = 1 and p.c021 is not null then '錫膏[' || p.c002 || ']已開始回溫!'
    when p_type = 2 and (p.c021 is null or p.c022 is not null) then '錫膏[' || p.c002 || ']不在回溫中!'
    when p_type = 2 and t < p.c021::timestamp + coalesce(p.c014, 0) * interval '1 hour' then
      '錫膏[' || p.c002 || ']回溫未滿' || p.c014 || '小時!'
    when p_type = 3 and p.c022 is null then '[' || p.c002 || ']錫膏回溫還未結束！'
    when p_type = 3 and p.c024 is not null then '錫膏[' || p.c002 || ']已開始攪拌!'
    when p_type = 4 and (p.c024 is null or p.c025 is not null) then '錫膏[' || p.c002 || ']不在攪拌中!'
    when p_type = 4 and t < p.c024::timestamp + coalesce(p.c017, 0) * interval '1 minute' then
      '錫膏[' || p.c002 || ']攪拌未滿' || p.c017 || '分鐘!'
    when p_type not between 1 and 4 then '資料錯誤!' else 'OK' end;
  if p_return <> 'OK' then return; end if;
  update tbl033 set c021 = case p_type when 1 then to_char(t, 'YYYY-MM-DD HH24:MI:SS') else c021 end,
    c022 = case p_type when 2 then to_char(t, 'YYYY-MM-DD HH24:MI:SS') else c022 end,
    c023 = case when p_type in (1, 2) then p_uid else c023 end,
    c024 = case p_type when 3 then to_char(t, 'YYYY-MM-DD HH24:MI:SS') else c024 end,
    c025 = case p_type when 4 then to_char(t, 'YYYY-MM-DD HH24:MI:SS') else c025 end,
    c026 = case when p_type in (3, 4) then p_uid else c026 end where c001 = p_c001 returning * into p;
  p_begintime := case when p_type < 3 then p.c021 else p.c024 end;
  p_endtime := case when p_type < 3 then p.c022 else p.c025 end;
end $$;
create view v_t33_tinbegin as select * from tbl033 where c013 = '1' and c021 is null;
create view v_t33_tindoing as select * from tbl033 where c021 is not null and c022 is null;
create view v_t33_tinend as select * from v_t33_tindoing
  where localtimestamp >= c021::timestamp + coalesce(c014, 0) * interval '1 hour';
create view v_t33_mixbegin as select * from tbl033 where c013 = '1' and c022 is not null and c024 is null;
create view v_t33_mixdoing as select * from tbl033 where c024 is not null and c025 is null;
create view v_t33_mixend as select * from v_t33_mixdoing
  where localtimestamp >= c024::timestamp + coalesce(c017, 0) * interval '1 minute';

-- a jar that may be opened: warmed and mixed when monitored, not warmed longer than its scrap hours (c016)
create function s_tinopen(t text) returns text language plpgsql as $$
declare p tbl033;
begin
  select * into p from tbl033 where c002 = t;
  if p.c001 is null then return '錫膏編號[' || t || ']不存在!'; end if;
  if p.c027 is not null then return s_tin(t); end if;
  if p.c013 = '1' and p.c022 is null then return '錫膏[' || t || ']回溫還未結束!'; end if;
  if p.c013 = '1' and p.c025 is null then return '錫膏[' || t || ']攪拌還未結束!'; end if;
  if p.c013 = '1' and coalesce(p.c016, 0) > 0 and localtimestamp > p.c021::timestamp + p.c016 * interval '1 hour' then
    return '錫膏[' || t || ']回溫已超過' || p.c016 || '小時,不能使用!'; end if;
  return 'OK';
end $$;
-- c027: when the jar was opened ('' not yet); TinUseEnd: until when it may be used
create function usp_chkopentin(p_c002 text, inout p_c027 text default null, inout p_tinuseend timestamp default null,
  inout p_return text default null) language plpgsql as $$
begin
  p_return := s_tinopen(p_c002);
  select coalesce(c027, ''), c027::timestamp + c019 * interval '1 hour' into p_c027, p_tinuseend from tbl033 where c002 = p_c002;
end $$;
-- opens the jar (once) for printing with the stencil and squeegee given
create function usp_tinsheelscraper(p_tinno text, p_sheelno text default '', p_scraperno text default '',
  inout p_c027 text default null, inout p_tinuseend timestamp default null, inout p_return text default null)
  language plpgsql as $$
begin
  p_return := s_tinopen(p_tinno);
  if p_return = 'OK' then
    update tbl033 set c027 = s_now() where c002 = p_tinno and c027 is null;
    p_return := s_tools(p_tinno, p_sheelno, p_scraperno);
  end if;
  select coalesce(c027, ''), c027::timestamp + c019 * interval '1 hour' into p_c027, p_tinuseend from tbl033 where c002 = p_tinno;
end $$;

---------------------------------------------------------------- rack maintenance (E002)
create view v_t36_begin as select * from tbl036 where c013 is not null and c016 is null and planbegin < to_char(current_date, 'YYYY-MM-DD');
create view v_t36_doing as select * from tbl036 where c016 is not null;
create view v_t36_end as select * from v_t36_doing where s_adddays(c016, coalesce(c010, 0)) < to_char(current_date, 'YYYY-MM-DD');
-- type 1 begins (c003 planned begin, c005 begin date), 2 ends (c004 planned end, c006 end date) the rack's maintenance
create function usp_savetbl037(p_c002 text, p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 text, p_c008 text,
  p_c009 integer, p_type integer, inout p_return text default null) language plpgsql as $$
declare k tbl036;
begin
  select * into k from tbl036 where c002 = p_c002;
  if k.c001 is null then p_return := '料架編號[' || p_c002 || ']不存在!'; return; end if;
  if k.c013 is null then p_return := '此料架[' || p_c002 || ']沒有設置保養啟用日期!'; return; end if;
  if p_type = 1 then
    if k.c016 is not null then p_return := '此料架[' || p_c002 || ']已開始保養!'; return; end if;
    if k.planbegin >= to_char(current_date, 'YYYY-MM-DD') then p_return := '此料架[' || p_c002 || ']無需保養!'; return; end if;
    insert into tbl037(c002, c003, c004, c005, c007, c008, c009)
      values (k.c001, nullif(p_c003, ''), nullif(p_c004, ''), p_c005, p_c007, p_c008, p_c009);
    update tbl036 set c016 = p_c005, c017 = p_c007, c018 = p_c008 where c001 = k.c001;
  elsif p_type = 2 then
    if k.c016 is null then p_return := '此料架[' || p_c002 || ']還未開始保養!'; return; end if;
    update tbl037 set c004 = coalesce(nullif(p_c004, ''), c004), c006 = p_c006, c007 = p_c007, c008 = p_c008
      where c002 = k.c001 and c006 is null;
    update tbl036 set c014 = c016, c015 = p_c006, c016 = null, c017 = p_c007, c018 = p_c008 where c001 = k.c001;
  else p_return := '資料錯誤!'; return;
  end if;
  p_return := 'OK';
end $$;

---------------------------------------------------------------- material labels (F001)
create view v_t38 as select t.c001, t.c002, coalesce(p.c002, '') c003_no, coalesce(p.c004, '') c003_name,
  coalesce(n.c002, '') c004_no, coalesce(n.c003, '') c004_name, coalesce(t.c005, '') c005, coalesce(t.c006, '') c006,
  coalesce(t.c007, '') c007, t.c008, u.c002 c009_no, u.c004 c009_name, t.c010
  from tbl038 t left join tbl017 p on p.c001 = t.c003 left join tbl024 n on n.c001 = t.c004 left join tbl001 u on u.c001 = t.c009;
-- saves a tray of a supplier's part under a new SN ('T', the date, the day's serial), returned in @c002
create function usp_inserttbl038(p_c003 text, p_c004 text, p_c005 text, p_c006 text, p_c007 text, p_c008 integer,
  p_c009 integer, inout p_c002 text default null, inout p_return text default null) language plpgsql as $$
declare s integer := (select c001 from tbl017 where c002 = p_c003 and c003 = 'H02' and c005 = '1');
  n integer := (select c001 from tbl024 where c002 = p_c004); pre text := 'T' || to_char(localtimestamp, 'YYMMDD');
begin
  p_return := case when s is null then '供應商編號[' || p_c003 || ']不存在!' when n is null then '料號[' || p_c004 || ']不存在!'
    when coalesce(p_c008, 0) <= 0 then '請輸入數量!' else 'OK' end;
  if p_return <> 'OK' then p_c002 := ''; return; end if;
  p_c002 := s_next(pre, array(select c002 from tbl038 where c002 like pre || '%'));
  insert into tbl038(c002, c003, c004, c005, c006, c007, c008, c009) values (p_c002, s, n, p_c005, p_c006, p_c007, p_c008, p_c009);
end $$;
create function usp_deletetbl038(p_c002 text, inout p_return text default null) language plpgsql as $$
begin
  if exists(select 1 from tbl051 d join tbl038 t on t.c001 = d.c004 where t.c002 = p_c002) then
    p_return := 'SN[' || p_c002 || ']已上料,不能刪除!'; return; end if;
  delete from tbl038 where c002 = p_c002;
  p_return := case when found then 'OK' else 'SN[' || p_c002 || ']不存在!' end;
end $$;

---------------------------------------------------------------- feeder loading (H005); scanned codes come upper-cased
create view v_t29 as select d.*, s.c002 c002_no, m.c002 c002_modelno, u.c004 c002_username, null::varchar(19) c002_crttime,
  p.c002 c004_no, p.c003 c004_name from tbl029 d join tbl028 s on s.c001 = d.c002 left join tbl019 m on m.c001 = s.c003
  left join tbl001 u on u.c001 = s.c004 left join tbl024 p on p.c001 = d.c004;
create view v_t50 as select h.*, s.c002 c002_no, m.c002 c002_modelno, w.c002 c003_wono, l.c002 c004_no, l.c003 c004_name
  from tbl050 h join tbl028 s on s.c001 = h.c002 left join tbl019 m on m.c001 = s.c003
  left join tbl039 w on w.c001 = h.c003 left join tbl030 l on l.c001 = h.c004;
create view v_t51 as select d.*, h.c002_no c002_stackno, h.c003_wono c002_wono, h.c004_no c002_lineno, s.c003 c003_slotno,
  t.c002 c004_no, p.c002 c004_pn, u.c004 c005_name
  from tbl051 d join v_t50 h on h.c001 = d.c002 left join tbl029 s on s.c001 = d.c003 left join tbl038 t on t.c001 = d.c004
  left join tbl024 p on p.c001 = t.c004 left join tbl001 u on u.c001 = d.c005;
-- the loading in progress of a slot sheet (and work order, line when given)
create function s_loading(stack text, wo text default null, line text default null) returns integer language sql as $$
  select c001 from v_t50 where c005 = '1' and upper(c002_no) = upper(stack) and (wo is null or upper(c003_wono) = upper(wo))
    and (line is null or upper(c004_no) = upper(line)) order by c001 desc limit 1 $$;
-- the tray loaded now on a slot of a loading
create function s_slottray(h integer, slot text) returns integer language sql as $$
  select d.c004 from tbl051 d join tbl029 s on s.c001 = d.c003 where d.c002 = h and d.c008 is null and upper(s.c003) = upper(slot) $$;

create function fn_chkupload(stack text, line text) returns table(result text, wono text) language sql as $$
  select case when not exists(select 1 from tbl028 where upper(c002) = upper(stack)) then '料棧表[' || stack || ']不存在!'
    when not exists(select 1 from tbl030 where upper(c002) = upper(line)) then '線別[' || line || ']不存在!'
    when h.c001 is not null then 'UPLOADING' else 'OK' end, coalesce(h.c003_wono, '')
  from (select 1) one left join v_t50 h on h.c001 = s_loading(stack, null, line) $$;
-- an active user; the form code is kept for the rights of later versions
create function fn_chkuploadoperater(op text, form text) returns table(c001 text, c002 text, c003 integer) language sql as $$
  select case when u.c001 is null then '作業員[' || op || ']不存在!' else 'OK' end, u.c004, u.c001
  from (select 1) one left join tbl001 u on upper(u.c002) = upper(op) and u.c006 = '1' $$;
-- mode 1 loading: an order of the sheet's model not being loaded; mode 2 unloading: the order being loaded
create function fn_chkuploadwo(stack text, wo text, mode integer) returns table(c001 text, c002 integer) language sql as $$
  select case when w.c001 is null then '工單編號[' || wo || ']不存在!'
    when w.c006 is distinct from s.c003 then '工單[' || wo || ']的機種與料棧表[' || stack || ']不符!'
    when mode = 1 and s_loading(stack, wo) is not null then '工單[' || wo || ']已上料!'
    when mode = 2 and s_loading(stack, wo) is null then '工單[' || wo || ']沒有上料資料!' else 'OK' end, w.c001
  from (select 1) one left join tbl039 w on upper(w.c002) = upper(wo) left join tbl028 s on upper(s.c002) = upper(stack) $$;
-- mode 1 loading: a slot of the sheet; mode 2 reel change: a slot loaded now
create function fn_chkuploadslot(stack text, wo text, slot text, mode integer) returns table(c001 text, c002 integer) language sql as $$
  select case when d.c001 is null then '插槽編號[' || slot || ']不存在!'
    when mode = 2 and s_slottray(s_loading(stack, wo), slot) is null then '插槽編號[' || slot || ']還未上料!' else 'OK' end, d.c001
  from (select 1) one left join lateral (select d.c001 from tbl029 d join tbl028 s on s.c001 = d.c002
    where upper(s.c002) = upper(stack) and upper(d.c003) = upper(slot) order by d.c001 limit 1) d on true $$;
-- mode 2: the tray on the slot now; modes 1 and 3 (new tray): a tray of one of the slot's parts, not loaded anywhere
create function fn_chkuploadtray(stack text, wo text, slot text, tray text, mode integer)
  returns table(c001 text, c002 integer, c003 text) language sql as $$
  select case when t.c001 is null then '料盤編號[' || tray || ']不存在!'
    when mode = 2 then case when s_slottray(s_loading(stack, wo), slot) = t.c001 then 'OK'
      else '料盤編號[' || tray || ']不在插槽[' || slot || ']上!' end
    when not exists(select 1 from tbl029 d join tbl028 s on s.c001 = d.c002 where upper(s.c002) = upper(stack)
      and upper(d.c003) = upper(slot) and d.c004 = t.c004) then '料盤[' || tray || ']的料號[' || coalesce(p.c002, '') || ']不屬於插槽[' || slot || ']!'
    when exists(select 1 from tbl051 where c004 = t.c001 and c008 is null) then '料盤編號[' || tray || ']已上料!' else 'OK' end,
    t.c001, p.c002
  from (select 1) one left join tbl038 t on upper(t.c002) = upper(tray) left join tbl024 p on p.c001 = t.c004 $$;
-- the loading header; the screen then writes its trays (tbl051)
create function usp_savetbl050_upload(p_c002 text, p_c003 text, p_c004 text, p_c006 integer,
  inout p_c001 integer default null, inout p_return text default null) language plpgsql as $$
declare s integer := (select c001 from tbl028 where upper(c002) = upper(p_c002));
  w integer := (select c001 from tbl039 where upper(c002) = upper(p_c003)); l integer := (select c001 from tbl030 where upper(c002) = upper(p_c004));
begin
  p_return := case when s is null then '料棧表[' || p_c002 || ']不存在!' when w is null then '工單編號[' || p_c003 || ']不存在!'
    when l is null then '線別[' || p_c004 || ']不存在!' when s_loading(p_c002, null, p_c004) is not null then '上料中,命令無效!' else 'OK' end;
  if p_return = 'OK' then insert into tbl050(c002, c003, c004, c006) values (s, w, l, p_c006) returning c001 into p_c001; end if;
end $$;
create function usp_savetbl051_change(p_stackno text, p_wono text, p_lineno text, p_slotno text, p_oldtraysn text,
  p_newtraysn text, p_operater integer, inout p_return text default null) language plpgsql as $$
declare h integer := s_loading(p_stackno, p_wono, p_lineno); o integer := s_slottray(h, p_slotno);
begin
  if h is null then p_return := '工單[' || p_wono || ']沒有上料資料!'; return; end if;
  select c001 into p_return from fn_chkuploadtray(p_stackno, p_wono, p_slotno, p_oldtraysn, 2);
  if p_return = 'OK' then select c001 into p_return from fn_chkuploadtray(p_stackno, p_wono, p_slotno, p_newtraysn, 3); end if;
  if p_return <> 'OK' then return; end if;
  update tbl051 set c007 = p_operater, c008 = s_now() where c002 = h and c004 = o and c008 is null;
  insert into tbl051(c002, c003, c004, c005, c006) select h, (select c002 from fn_chkuploadslot(p_stackno, p_wono, p_slotno, 1)),
    c001, p_operater, s_now() from tbl038 where upper(c002) = upper(p_newtraysn);
end $$;
create function usp_savetbl050_download(p_stackno text, p_wono text, p_lineno text, p_operater integer,
  inout p_return text default null) language plpgsql as $$
declare h integer := s_loading(p_stackno, p_wono, p_lineno);
begin
  if h is null then p_return := '工單[' || p_wono || ']沒有上料資料!'; return; end if;
  update tbl051 set c007 = p_operater, c008 = s_now() where c002 = h and c008 is null;
  update tbl050 set c005 = '0', c008 = p_operater, c009 = s_now() where c001 = h;
  p_return := 'OK';
end $$;

---------------------------------------------------------------- packing (H014, H015) and shipping (K002)
create function s_pkgcount(p text) returns integer language sql as $$ select count(*)::integer from tbl041 where c006 = p $$;
-- a new carton number of work order w: the order no, '-' and a serial
create function s_newpkg(w integer) returns text language sql as $$
  select s_next(o.c002 || '-', array(select c006 from tbl041 where c006 like o.c002 || '-%')) from tbl039 o where o.c001 = w $$;
-- 'OK' when carton p takes one more barcode of work order w: not shipped, same model, not full
create function s_pkgok(p text, w integer) returns text language sql as $$
  select case when exists(select 1 from tbl046 where c003 = p) then '箱號[' || p || ']已出貨!'
    when exists(select 1 from tbl041 b join tbl039 o on o.c001 = b.c003 where b.c006 = p and o.c006 <> x.c006) then
      '箱號[' || p || ']的機種與工單[' || x.c002 || ']不同!'
    when s_pkgcount(p) >= m.c005 then '箱號[' || p || ']已裝滿!' else 'OK' end
  from tbl039 x join tbl019 m on m.c001 = x.c006 where x.c001 = w $$;
create view v_t46pkgcount as select s.c002 c002_shipno, k.c003, s_pkgcount(k.c003) c003count, k.c004, k.c005, k.c006
  from tbl046 k join tbl045 s on s.c001 = k.c002;
create view v_wopkginfo as select w.c002 wono, c.c002 customerno, c.c004 customername, w.c004 customerpo, m.c002 modelno,
  w.c009 wocount, b.c006 pkgno, count(*)::integer pkgcount
  from tbl041 b join tbl039 w on w.c001 = b.c003 left join tbl017 c on c.c001 = w.c003 left join tbl019 m on m.c001 = w.c006
  where b.c006 is not null group by w.c002, c.c002, c.c004, w.c004, m.c002, w.c009, b.c006;

create function usp_getpkgno(p_wono text, inout p_pkgno text default null, inout p_return text default null) language plpgsql as $$
begin
  p_pkgno := s_newpkg((select c001 from tbl039 where c002 = p_wono));
  p_return := case when p_pkgno is null then '工單[' || p_wono || ']不存在!' else 'OK' end;
end $$;
-- posts barcode c002 at the packing route into carton PkgNo ('' = a new carton of the order), returned in @OutPkgNo
create function usp_savetbl042_pkg(p_c002 text, p_c003 integer, p_c004 integer, p_c007 integer, p_wono text,
  p_pkgno text default '', inout p_outpkgno text default null, inout p_return text default null) language plpgsql as $$
declare w integer := (select c001 from tbl039 where c002 = p_wono);
begin
  p_return := s_chk(p_c002, p_c003, p_c004);
  if p_return <> 'OK' then return; end if;
  p_return := case when w is null then '工單[' || p_wono || ']不存在!'
    when s_wo(p_c002) <> w then '條碼[' || p_c002 || ']不屬於工單[' || p_wono || ']!'
    when (select c006 from tbl041 where c002 = p_c002) is not null then '條碼[' || p_c002 || ']已包裝!'
    when coalesce((select m.c005 from tbl039 o join tbl019 m on m.c001 = o.c006 where o.c001 = w), 0) <= 0 then
      '請設置機種[' || (select c006_no from v_t39 where c001 = w) || ']的包裝數量!'
    else s_pkgok(coalesce(nullif(p_pkgno, ''), s_newpkg(w)), w) end;
  if p_return <> 'OK' then return; end if;
  p_outpkgno := coalesce(nullif(p_pkgno, ''), s_newpkg(w));
  perform s_post(p_c002, p_c003, p_c004, p_c007, 'OK', pkg => p_outpkgno);
end $$;
-- the barcodes of a carton, for splitting and merging
create function fn_removepkglist(p text) returns table(result text, wono text, customerno text, modelno text,
  modelpkgincount integer, barcode text, barcodeid integer) language sql as $$
  select case when exists(select 1 from tbl046 where c003 = p) then '箱號[' || p || ']已出貨!' else 'OK' end,
    w.c002, c.c002, m.c002, m.c005, b.c002, b.c001
  from tbl041 b join tbl039 w on w.c001 = b.c003 left join tbl017 c on c.c001 = w.c003 left join tbl019 m on m.c001 = w.c006
  where b.c006 = p $$;
create function usp_updatetbl041_pkgno(p_barcode text, p_newpkgno text, inout p_return text default null) language plpgsql as $$
declare x tbl041;
begin
  select * into x from tbl041 where c002 = p_barcode;
  p_return := case when x.c006 is null then '條碼[' || p_barcode || ']沒有包裝!'
    when coalesce(p_newpkgno, '') = '' then '請輸入箱號!'
    when exists(select 1 from tbl046 where c003 = x.c006) then '箱號[' || x.c006 || ']已出貨!'
    else s_pkgok(p_newpkgno, x.c003) end;
  if p_return = 'OK' then update tbl041 set c006 = p_newpkgno where c001 = x.c001; end if;
end $$;
-- the barcodes of a carton to ship (one row with the reason when it cannot be shipped)
create function fn_shippkglist(p text) returns table(result text, modelno text, wono text, barcode text) language sql as $$
  select case when exists(select 1 from tbl046 where c003 = p) then '箱號[' || p || ']已出貨!' else 'OK' end, m.c002, w.c002, b.c002
  from tbl041 b join tbl039 w on w.c001 = b.c003 left join tbl019 m on m.c001 = w.c006 where b.c006 = p
  union all select '箱號[' || p || ']不存在!', null, null, null where s_pkgcount(p) = 0 $$;
create function usp_inserttbl046(p_c002 text, p_c003 text, p_c004 text, p_c005 integer, inout p_return text default null)
  language plpgsql as $$
declare s tbl045; n integer := s_pkgcount(p_c003);
begin
  select * into s from tbl045 where c002 = p_c002;
  p_return := case when s.c001 is null then '出貨單號[' || p_c002 || ']不存在!' when n = 0 then '箱號[' || p_c003 || ']不存在!'
    when exists(select 1 from tbl046 where c003 = p_c003) then '箱號[' || p_c003 || ']已出貨!'
    when exists(select 1 from tbl041 b join tbl039 w on w.c001 = b.c003 where b.c006 = p_c003 and w.c006 <> s.c004) then '機種資料不同!'
    when coalesce(p_c004, '') = '' then '請輸入出貨棧板!'
    when (select coalesce(sum(s_pkgcount(c003)), 0) from tbl046 where c002 = s.c001) + n > s.c005 then '出貨數量不能大於[' || s.c005 || ']!'
    else 'OK' end;
  if p_return = 'OK' then insert into tbl046(c002, c003, c004, c005) values (s.c001, p_c003, p_c004, p_c005); end if;
end $$;

---------------------------------------------------------------- rework (I002, I003)
-- a new barcode of a rework order (D03), not bound nor posted yet
create function s_rewo(b text) returns text language sql as $$
  select case when w.c001 is null then '條碼[' || b || ']不屬於任何工單!'
    when w.c005 is distinct from 'D03' then '條碼[' || b || ']不是重工工單的條碼!'
    when exists(select 1 from tbl047 where c002 = b) then '條碼[' || b || ']已綁定原條碼!'
    when exists(select 1 from tbl041 where c002 = b) then '條碼[' || b || ']已過帳!' else 'OK' end
  from (select 1) one left join tbl039 w on w.c001 = s_wo(b) $$;
create function usp_chkchangerewobarcode(p_barcode text, inout p_return text default null) language sql as $$ select s_rewo(p_barcode) $$;
-- binds rework barcode ReBarcode to the posted barcode Barcode of an order of the same model
create function usp_inserttbl047(p_rebarcode text, p_barcode text, p_crtuser integer, inout p_rewono text default null,
  inout p_wono text default null, inout p_return text default null) language plpgsql as $$
declare r integer := s_wo(p_rebarcode); x tbl041;
begin
  select * into x from tbl041 where c002 = p_barcode;
  p_return := case when s_rewo(p_rebarcode) <> 'OK' then s_rewo(p_rebarcode)
    when x.c001 is null then '條碼[' || p_barcode || ']不存在!'
    when exists(select 1 from tbl047 where c004 = p_barcode) then '條碼[' || p_barcode || ']已更換為重工條碼!'
    when (select c006 from tbl039 where c001 = r) is distinct from (select c006 from tbl039 where c001 = x.c003) then
      '條碼[' || p_barcode || ']與重工工單的機種不同!' else 'OK' end;
  if p_return <> 'OK' then return; end if;
  insert into tbl047(c002, c003, c004, c005, c006) values (p_rebarcode, r, p_barcode, x.c003, p_crtuser);
  insert into tbl041(c002, c003) values (p_rebarcode, r);
  p_rewono := (select c002 from tbl039 where c001 = r);
  p_wono := (select c002 from tbl039 where c001 = x.c003);
end $$;
-- a posted barcode that may be reworked: E01 barcode rework (not packed), E02 carton rework (packed)
create function s_rework(b text, t text) returns text language sql as $$
  select case when not exists(select 1 from tbl014 where c003 = 5 and c004 = t) then '請選擇類型!'
    when x.c001 is null or x.c004 is null then '條碼[' || b || ']還未過帳!'
    when exists(select 1 from tbl047 where c004 = b) then '條碼[' || b || ']已更換為重工條碼!'
    when exists(select 1 from tbl043 h join tbl042 p on p.c001 = h.c003 where p.c002 = b and h.c004 = 'G01') then '條碼[' || b || ']不良,請先維修!'
    when exists(select 1 from tbl043 h join tbl042 p on p.c001 = h.c003 where p.c002 = b and h.c004 = 'G03') then '條碼[' || b || ']已報廢!'
    when exists(select 1 from tbl046 where c003 = x.c006) then '條碼[' || b || ']已出貨!'
    when t = 'E01' and x.c006 is not null then '條碼[' || b || ']已包裝,請選擇箱號重工!'
    when t = 'E02' and x.c006 is null then '條碼[' || b || ']沒有包裝!' else 'OK' end
  from (select 1) one left join tbl041 x on x.c002 = b $$;
create function fn_chkrewobarcode(b text, t text) returns table(result text, woid integer, wono text, modelid integer,
  modelno text, curroute text, wotype text) language sql as $$
  select s_rework(b, t), w.c001, w.c002, m.c001, m.c002, r.c002 || ' ' || coalesce(r.c003, ''), w.c005
  from (select 1) one left join tbl041 x on x.c002 = b left join tbl039 w on w.c001 = x.c003
  left join tbl019 m on m.c001 = w.c006 left join tbl020 r on r.c001 = x.c004 $$;
-- sends the barcode back to a reworkable route of its flow (a carton rework takes it out of its carton)
create function usp_inserttbl048(p_type text, p_barcode text, p_returnrouteid integer, p_remark text, p_crtuser integer,
  inout p_return text default null) language plpgsql as $$
declare x tbl041;
begin
  select * into x from tbl041 where c002 = p_barcode;
  p_return := case when s_rework(p_barcode, p_type) <> 'OK' then s_rework(p_barcode, p_type)
    when not exists(select 1 from s_flow(x.c003) where route = p_returnrouteid) then '請選擇返回工藝別!'
    when (select c005 from tbl020 where c001 = p_returnrouteid) is distinct from '1' then
      '工藝別[' || s_route(p_returnrouteid) || ']不可重工!' else 'OK' end;
  if p_return <> 'OK' then return; end if;
  insert into tbl048(c002, c003, c004, c005, c006, c007) values (p_type, p_barcode, x.c004, p_returnrouteid, p_remark, p_crtuser);
  if p_type = 'E02' then insert into tbl049(c002, c003, c004) values (p_barcode, x.c006, p_crtuser); end if;
  update tbl041 set c011 = p_returnrouteid, c006 = case when p_type = 'E02' then null else c006 end where c001 = x.c001;
end $$;

---------------------------------------------------------------- repair (J001)
create view v_t43 as select h.c001 id, h.c002 repairno, p.c002 barcode, w.c001 woid, w.c002 wono, w.c005 wotypecode,
  m.c001 womodelid, m.c002 womodelno, r.c002 || ' ' || coalesce(r.c003, '') barcoderoutedesc, l.c002 machinelineno,
  l.c003 machinelinename, s.c003 machineno, s.c004 machinename, r.c002 currentrouteno, r.c003 currentroutename,
  u.c004 username, p.c008 barcodetime, h.c004 repairstate, k.c002 repairstatedesc, t.c002 returnrouteno,
  t.c003 returnroutename, v.c002 repairuserno, v.c004 repairusername, h.c007 repairtime
  from tbl043 h join tbl042 p on p.c001 = h.c003 left join tbl039 w on w.c001 = p.c005 left join tbl019 m on m.c001 = w.c006
  left join tbl031 s on s.c001 = p.c003 left join tbl030 l on l.c001 = s.c002 left join tbl020 r on r.c001 = p.c004
  left join tbl001 u on u.c001 = p.c007 left join tbl014 k on k.c003 = 7 and k.c004 = h.c004
  left join tbl020 t on t.c001 = h.c005 left join tbl001 v on v.c001 = h.c006;
create view v_t44 as select d.c001 id, d.c002 repairid, c.c003 badcode, c.c004 badname, d.c004 repairlocation,
  d.c005 repairpn, d.c006 repairdesc, h.repairno, h.barcode, h.wono, h.womodelno, h.machinelineno, h.machinelinename,
  h.machineno, h.machinename, h.currentrouteno, h.currentroutename, h.username, h.barcodetime, h.repairstate,
  h.repairstatedesc, h.returnrouteno, h.returnroutename, h.repairuserno, h.repairusername, h.repairtime
  from tbl044 d join v_t43 h on h.id = d.c002 left join tbl023 c on c.c001 = d.c003;
-- closes an open repair: G02 repaired, back to route c005 of its flow; G03 scrapped
create function usp_updatetbl043(p_c002 text, p_c004 text, p_c006 integer, p_c005 integer default null,
  inout p_return text default null) language plpgsql as $$
declare h tbl043; p tbl042;
begin
  select * into h from tbl043 where c002 = p_c002;
  select * into p from tbl042 where c001 = h.c003;
  p_return := case when h.c001 is null then '維修單號[' || p_c002 || ']不存在!'
    when h.c004 <> 'G01' then '維修單號[' || p_c002 || ']已維修!'
    when p_c004 not in ('G02', 'G03') then '請選擇維修結果!'
    when p_c004 = 'G02' and (not exists(select 1 from s_flow(p.c005) where route = p_c005)
      or (select c005 from tbl020 where c001 = p_c005) is distinct from '1') then '請選擇返回工藝別!' else 'OK' end;
  if p_return <> 'OK' then return; end if;
  update tbl043 set c004 = p_c004, c005 = case when p_c004 = 'G02' then p_c005 end, c006 = p_c006, c007 = s_now() where c001 = h.c001;
  if p_c004 = 'G02' then update tbl041 set c011 = p_c005 where c002 = p.c002; end if;
end $$;
-- the parts of a model's BOM (at a location of its lines when given), for replacing
create function fn_getrepairpn(model text, loc text) returns table(pn text) language sql as $$
  select distinct p.c002 from tbl019 m join tbl025 b on b.c002 = m.c001 join tbl026 l on l.c002 = b.c001
    join tbl024 p on p.c001 = l.c004
  where m.c002 = model and (coalesce(loc, '') = '' or ',' || replace(coalesce(l.c008, ''), ' ', '') || ',' like '%,' || loc || ',%') $$;

---------------------------------------------------------------- seed: the material label template (F001 prints report R01)
insert into tbl011(c002, c003, c004) values ('F001', 'R01', 'R01.xls');
