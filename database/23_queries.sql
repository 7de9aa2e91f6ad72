-- Queries (L001-L009): the views and table functions the query screens read, over the shop floor's records.
-- Codes and names as the screens show them; times are the tables' 'yyyy-MM-dd HH:mm:ss' text.

-- postings made with a paste, stencil or squeegee, with their work order's customer (L001)
create view v_tinsteelscraper as select p.tinno, p.steelno, p.scraperno, p.barcode, p.machinelineno, p.machinelinename,
  p.machineno, p.machinename, p.wono, w.c003_no wocustomerno, w.c003_name wocustomername, p.womodelno, p.username, p.barcodetime
  from v_t42 p left join v_t39 w on w.c002 = p.wono where coalesce(p.tinno, p.steelno, p.scraperno) is not null;
-- packed barcodes in their carton now, with their packing posting (L001, L005)
create view v_pkgbarcodelist as select w.c002 wono, w.c003_no wocustomerno, w.c003_name wocustomername, w.c004 wocustomerpo,
  w.c006_no womodelno, w.c009 wocount, b.c006 barcodepkgno, b.c002 barcode, p.machinelineno, p.machinelinename, p.machineno,
  p.machinename, p.username, p.barcodetime
  from tbl041 b left join v_t39 w on w.c001 = b.c003 left join lateral (select * from v_t42 where barcode = b.c002
    and barcodepkgno is not null order by id desc limit 1) p on true where b.c006 is not null;
-- shipped cartons with their shipment order (L001)
create view v_t46shippkg as select s.c002 shipno, s.c003 shiporderno, s.c004_no shipmodelno, s.c005 shipqty, s.c006 shipdate,
  s.c007 shipaddress, s.c008_no shipcusno, s.c008_name shipcusname, s.c009 shipcuspo, s.c004_cusno shipmodelcusno,
  s.c010 accaddress, k.c003 shippkgno, s_pkgcount(k.c003) shippkgqty, k.c004 shippallet, u.c004 crtusername, k.c006 crtdate
  from tbl046 k join v_t45 s on s.c001 = k.c002 left join tbl001 u on u.c001 = k.c005;
-- the barcodes of the shipped cartons (L001)
create view v_t46list as select s.shipno c002_shipno, s.shiporderno c002_orderno, s.shipmodelno c002_modelno, s.shipqty c002_qty,
  s.shipdate c002_date, s.shipaddress c002_shipaddress, s.shipcusno c002_cusno, s.shipcusname c002_cusname,
  s.shipcuspo c002_cuspo, s.shipmodelcusno c002_modelcusno, s.accaddress c002_accaddress, s.shippkgno c003,
  b.c002 c003_barcode, w.c002 c003_wono, s.shippallet c004
  from v_t46shippkg s join tbl041 b on b.c006 = s.shippkgno left join tbl039 w on w.c001 = b.c003;
-- rework barcodes bound to the original ones (L001, L006)
create view v_t47 as select r.c002 rewono, r.c003_no rewocustomerno, r.c003_name rewocustomername, r.c006_no rewomodelno,
  x.c002 rebarcode, w.c002 wono, w.c003_no wocustomerno, w.c003_name wocustomername, w.c006_no womodelno, x.c004 wobarcode,
  u.c002 createuserno, u.c004 createusername, x.c007 createdatetime
  from tbl047 x left join v_t39 r on r.c001 = x.c003 left join v_t39 w on w.c001 = x.c005 left join tbl001 u on u.c001 = x.c006;
-- reworks: the route a barcode was at and the one it went back to (L001, L006)
create view v_t48 as select w.c002 wono, w.c003_no wocustomerno, w.c003_name wocustomername, w.c006_no womodelno, x.c003 barcode,
  a.c002 currentrouteno, concat_ws(' ', a.c002, a.c003) currentroutedes, b.c002 returnrouteno,
  concat_ws(' ', b.c002, b.c003) returnroutedes, x.c006 reworkremark, u.c002 reworkcrtuserno, u.c004 reworkcrtusername,
  x.c008 reworkcrttime
  from tbl048 x left join tbl041 k on k.c002 = x.c003 left join v_t39 w on w.c001 = k.c003 left join tbl020 a on a.c001 = x.c004
  left join tbl020 b on b.c001 = x.c005 left join tbl001 u on u.c001 = x.c007;
-- barcodes taken out of their carton by a rework (L001)
create view v_t49 as select x.c002 barcode, x.c003 barcodepkgno, u.c004 crtusername, x.c005 crtdatetime
  from tbl049 x left join tbl001 u on u.c001 = x.c004;
-- a work order's WIP per route of its flow: barcodes posted, those posted NG, those passed straight (L002)
create view v_wopassstate as select *, passqty - ngqty okqty,
  case when passqty = 0 then 0 else round(ngqty * 100.0 / passqty, 2) end ngrate,
  case when passqty = 0 then 0 else round((passqty - ngqty) * 100.0 / passqty, 2) end okrate
  from (select w.c002 wono, concat_ws(' ', w.c003_no, w.c003_name) wocustomer, w.c005_name wotype, w.c006_no womodelno,
    w.c009 wocount, concat_ws(' ', r.c002, r.c003) routedes, count(distinct p.c002)::integer passqty,
    count(distinct p.c002) filter (where p.c006 = 'NG')::integer ngqty
  from v_t39 w cross join s_flow(w.c001) f join tbl020 r on r.c001 = f.route
    left join tbl042 p on p.c005 = w.c001 and p.c004 = f.route
  group by w.c001, w.c002, w.c003_no, w.c003_name, w.c005_name, w.c006_no, w.c009, f.seq, r.c001) x;
-- trays loaded on feeder slots (L009)
create view v_upload as select h.c002_no stackno, h.c003_wono wono, h.c004_no linesno, h.c004_name linesname,
  case when d.c008 is null then '上料中' else '已下料' end statedes, s.c003 slotno, t.c002 trayno, t.c004_no pn,
  t.c003_no venderno, t.c003_name vendername, t.c006 venderpn, t.c005 lotno, t.c007 dc, t.c008 qty, u.c002 upopno,
  u.c004 upopname, d.c006 uptime, o.c002 downopno, o.c004 downopname, d.c008 downtime
  from tbl051 d join v_t50 h on h.c001 = d.c002 left join tbl029 s on s.c001 = d.c003 left join v_t38 t on t.c001 = d.c004
  left join tbl001 u on u.c001 = d.c005 left join tbl001 o on o.c001 = d.c007;
-- each tray with the postings of its work order on its line while it was loaded (L009, L001)
create view v_uploadbarcode as select u.*, p.barcode, p.currentrouteno, p.currentroutename, p.machinelineno, p.machinelinename,
  p.machineno, p.machinename, p.barcodestate, p.username, p.barcodetime
  from v_upload u join v_t42 p on p.wono = u.wono and p.machinelineno = u.linesno and p.barcodetime >= u.uptime
    and (u.downtime is null or p.barcodetime <= u.downtime);

-- L001: a barcode's work order and model ('OK' once posted)
create function fn_chkisnpass(b text) returns table(result text, woid integer, wono text, wotypecode text, modelid integer,
  modelno text) language sql as $$
  select case when x.c001 is null then '條碼[' || b || ']還未過帳!' else 'OK' end, w.c001, w.c002, w.c005, w.c006, w.c006_no
  from v_t39 w left join tbl041 x on x.c002 = b where w.c001 = s_wo(b) $$;
create function fn_searchisnpass(b text) returns table(routedes text, linedes text, machinedes text, barcodestate text,
  username text, barcodetime text) language sql as $$
  select concat_ws(' ', currentrouteno, currentroutename), concat_ws(' ', machinelineno, machinelinename),
    concat_ws(' ', machineno, machinename), barcodestate, username, barcodetime from v_t42 where barcode = b $$;
create function fn_searchisnupload(b text) returns table(stack text, linedes text, slotno text, sn text, pn text, upop text,
  uptime text, downop text, downtime text) language sql as $$
  select distinct stackno, concat_ws(' ', linesno, linesname), slotno, trayno, pn, upopname, uptime, downopname, downtime
  from v_uploadbarcode where barcode = b $$;
