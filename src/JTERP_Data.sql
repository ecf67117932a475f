-- JTERP1 schema for PostgreSQL 15 (UTF8). Runs with psql -v ON_ERROR_STOP=1 -f, and as one
-- multi-statement command text through Npgsql: no psql meta-commands, function bodies in $$.
-- ASCII names are unquoted on purpose (PostgreSQL folds them to lower case, the code spells them
-- in mixed case). Dates are text ('yyyy-MM-dd', 'yyyyMM'), as the code builds and compares them.

-- ---------------------------------------------------------------------------------------------
-- 1. Dialect shims for the SQL Server text the code sends
-- ---------------------------------------------------------------------------------------------
create function isnull(anycompatible, anycompatible) returns anycompatible
  language sql immutable as 'select coalesce($1, $2)';
create function isnull(boolean, integer) returns boolean
  language sql immutable as 'select coalesce($1, $2 <> 0)';
create function bool_eq_int(boolean, integer) returns boolean
  language sql immutable as 'select $1 = ($2 <> 0)';
create operator = (leftarg = boolean, rightarg = integer, function = bool_eq_int);
create function bool_ne_int(boolean, integer) returns boolean
  language sql immutable as 'select $1 <> ($2 <> 0)';
create operator <> (leftarg = boolean, rightarg = integer, function = bool_ne_int);
create function len(text) returns integer
  language sql immutable as 'select length(rtrim($1))';
create function round(double precision, integer) returns numeric
  language sql immutable as 'select round($1::numeric, $2)';

-- one number space for every master key (LookFlow finds tbsysevent rows by sysbh alone)
create sequence sysbh_seq start with 1001;

-- ---------------------------------------------------------------------------------------------
-- 2. System and framework tables
-- ---------------------------------------------------------------------------------------------
create table tbsysparam (pnam varchar(50) primary key, pval varchar(200));
create table tbcwparam  (namstr varchar(50) primary key, valstr varchar(200));
create table tbsystyp   (bh serial primary key, kind varchar(30), val varchar(100),
                         memo varchar(200));

create table tbsysmenusub (
  event integer primary key, frmnam varchar(100) default '',
  bh varchar(20) default '', modnam varchar(100) default '', modbh varchar(20) default '',
  mgrdtab varchar(100) default '', masttab varchar(100) default '', mastkey varchar(50) default '',
  mastkeystr varchar(50) default '', dgrddet1 varchar(100) default '', dgrddet2 varchar(100) default '',
  showdetwhe1 text default '', showdetwhe2 text default '',
  dettab1 varchar(100) default '', dettab2 varchar(100) default '', dettab3 varchar(100) default '',
  dettab4 varchar(100) default '', dettab5 varchar(100) default '',
  defwhere text default '(1=1)', orderpx varchar(200) default '', mastdat varchar(50) default '',
  zd1 varchar(50) default '', zd2 varchar(50) default '', zd3 varchar(50) default '',
  zd4 varchar(50) default '', zd5 varchar(50) default '',
  searchtabnam varchar(100) default '', codenam varchar(50) default '',
  maxkey varchar(50) default '', maxcon text default '(1=1)',
  autobh varchar(10) default '0', isbill varchar(10) default '', canprt varchar(10) default 'Y',
  hj1_hjnam varchar(50) default '', hj1_cznam varchar(50) default '', hj1_cznam_f varchar(50) default '',
  hj1_kszt varchar(20) default '', hj1_jszt varchar(20) default '', hj1_fdzt varchar(20) default '',
  hj1_insstafied varchar(50) default '', hj1_insnamfied varchar(50) default '', hj1_insghfied varchar(50) default '',
  hj1_insdatfied varchar(50) default '', hj1_pic varchar(50) default '', hj1_pic_f varchar(50) default '',
  hj1_cond text default '', hj1_cond_f text default '', hj1_xglimit text default '', hj1_dellimit text default '',
  hj1_proc varchar(100) default '', hj1_proc_f varchar(100) default '', hj1_qm varchar(10) default '',
  hj2_hjnam varchar(50) default '', hj2_cznam varchar(50) default '', hj2_cznam_f varchar(50) default '',
  hj2_kszt varchar(20) default '', hj2_jszt varchar(20) default '', hj2_fdzt varchar(20) default '',
  hj2_insstafied varchar(50) default '', hj2_insnamfied varchar(50) default '', hj2_insghfied varchar(50) default '',
  hj2_insdatfied varchar(50) default '', hj2_pic varchar(50) default '', hj2_pic_f varchar(50) default '',
  hj2_cond text default '', hj2_cond_f text default '', hj2_xglimit text default '', hj2_dellimit text default '',
  hj2_proc varchar(100) default '', hj2_proc_f varchar(100) default '', hj2_qm varchar(10) default '',
  hj3_hjnam varchar(50) default '', hj3_cznam varchar(50) default '', hj3_cznam_f varchar(50) default '',
  hj3_kszt varchar(20) default '', hj3_jszt varchar(20) default '', hj3_fdzt varchar(20) default '',
  hj3_insstafied varchar(50) default '', hj3_insnamfied varchar(50) default '', hj3_insghfied varchar(50) default '',
  hj3_insdatfied varchar(50) default '', hj3_pic varchar(50) default '', hj3_pic_f varchar(50) default '',
  hj3_cond text default '', hj3_cond_f text default '', hj3_xglimit text default '', hj3_dellimit text default '',
  hj3_proc varchar(100) default '', hj3_proc_f varchar(100) default '', hj3_qm varchar(10) default '',
  hj4_hjnam varchar(50) default '', hj4_cznam varchar(50) default '', hj4_cznam_f varchar(50) default '',
  hj4_kszt varchar(20) default '', hj4_jszt varchar(20) default '', hj4_fdzt varchar(20) default '',
  hj4_insstafied varchar(50) default '', hj4_insnamfied varchar(50) default '', hj4_insghfied varchar(50) default '',
  hj4_insdatfied varchar(50) default '', hj4_pic varchar(50) default '', hj4_pic_f varchar(50) default '',
  hj4_cond text default '', hj4_cond_f text default '', hj4_xglimit text default '', hj4_dellimit text default '',
  hj4_proc varchar(100) default '', hj4_proc_f varchar(100) default '', hj4_qm varchar(10) default '');

create table tbsysuser  (yhid integer, grpid integer, yhgh varchar(20), isusrtrt smallint default 0,
                         isgrptrt smallint default 0, isadmin smallint default 0);
create table tbsystrant (modbh integer, show smallint default 1, isgrp smallint default 0, trtid integer,
                         grpusrid integer,
                         t1 varchar(1) default '1', t2 varchar(1) default '1', t3 varchar(1) default '1',
                         t4 varchar(1) default '1', t5 varchar(1) default '1', t6 varchar(1) default '1',
                         t7 varchar(1) default '1', t8 varchar(1) default '1', t9 varchar(1) default '1',
                         t10 varchar(1) default '1', t11 varchar(1) default '1', t12 varchar(1) default '1',
                         t13 varchar(1) default '1', t14 varchar(1) default '1', t15 varchar(1) default '1',
                         t16 varchar(1) default '1', t17 varchar(1) default '1', t18 varchar(1) default '1',
                         t19 varchar(1) default '1', t20 varchar(1) default '1', t21 varchar(1) default '1',
                         t22 varchar(1) default '1');
create table tbsysfind  (id serial primary key, modbh integer, findtyp varchar(10), findnam varchar(50), findsql text);
create table tbsysfindyh(id serial primary key, bh integer, gh varchar(20), findnam varchar(50));
create table tbsysevent (id bigserial primary key, bh integer, shtyp varchar(100), dat varchar(30),
                         empno varchar(20), empnam varchar(32), eventstr varchar(200), sysbh bigint,
                         myadvice varchar(500));
create table tbsysgridfmt (id serial primary key, bh varchar(20), tabnam varchar(100), empno varchar(20),
                         colnam varchar(100), coltitle varchar(100), colwidth integer, colidx integer,
                         frozen smallint default 0, isshow smallint default 1, col2 smallint default 0);

create table departments (sysbh bigint primary key, 部門編號 varchar(20), 部門名稱 varchar(50),
                          preid bigint default 0, avaid char(1) default 'T', memo varchar(100));
create table employees  (sysbh bigint primary key, 員工編號 varchar(20), 員工姓名 varchar(32), username varchar(50),
                         工號 varchar(20), password varchar(50), 部門 varchar(20), dept varchar(50), 籍貫 varchar(50),
                         職務 varchar(50), 就職日期 varchar(20), 離職日期 varchar(20), zzzt varchar(10) default '在职',
                         njdayy numeric(10,2) default 0, pwdvaliddays integer default 0);
create table t_cusfiles (id serial primary key, cus varchar(50), filesn varchar(20), files bytea, uptime varchar(30));

-- ---------------------------------------------------------------------------------------------
-- 3. Asset tables
-- ---------------------------------------------------------------------------------------------
create table tbzctyp (sysid bigint primary key, preid bigint default 0, typbh varchar(20), typnam varchar(30),
                      memo varchar(100));

create table tbzclist (sysbh bigint primary key, zcbh varchar(20), typid bigint default 0, typbh varchar(20),
  typnam varchar(30), zcmc varchar(50), ggxh varchar(150), gysmc varchar(50), zzsmc varchar(150), jflb varchar(50),
  bdfs varchar(50), dw varchar(5), sl double precision default 0, rzrq varchar(20), syrq varchar(32), cfdd varchar(30),
  jjyt varchar(30), syzt varchar(30), jtzj boolean default false, cd varchar(50), memo varchar(60),
  yz numeric(19,4) default 0, zj numeric(19,4) default 0, yztz numeric(19,4) default 0, zjqj integer default 0,
  zjff varchar(30), czl double precision default 0, ycz double precision default 0, yjtqj integer default 0,
  gzlall numeric(19,4) default 0, gzl numeric(19,4) default 0, jtqj varchar(20), jgqj integer default 12,
  zjff1 varchar(30), zjqjs integer default 0, exp1 varchar(6), exp2 double precision default 1, exp3 varchar(50),
  exp4 numeric(10,2) default 0, exp5 numeric(10,2) default 0, exp6 numeric(10,2) default 0,
  crtgh varchar(20), crtnam varchar(20), crtdat varchar(30), shgh varchar(20), shnam varchar(20), shdat varchar(30),
  shzt varchar(20) default '待审核', db integer default 0, zcid bigint default 0, dj double precision default 0,
  je double precision default 0, zjyl varchar(80), sscz varchar(32));

-- depreciation schedules rebuilt by spcomputerZJ: months (DGRDDET1) and years (DGRDDET2)
create table tbzclistzjbz  (itemid bigserial primary key, bh bigint, n integer, qj char(6), qjy char(2), qjn char(4),
                            yzj numeric(19,4), yjt numeric(19,4));
create table tbzclistzjbz1 (itemid bigserial primary key, bh bigint, n integer, yzj numeric(19,4), yjt numeric(19,4));

-- posted depreciation, one row per asset and period, written by spZccountjz
create table tbzclistzjls (id bigserial primary key, yer varchar(6), zcid bigint, db integer, zcbh varchar(20),
  zcmc varchar(50), ggxh varchar(150), typid bigint, typbh varchar(20), typnam varchar(30), jflb varchar(50),
  exp3 varchar(50), exp2 double precision, zjff varchar(30), zjff1 varchar(30), jtzj boolean, yz numeric(19,4),
  ycz double precision, zj numeric(19,4), zjqj integer, yjtqj integer, gzlall numeric(19,4), gzl numeric(19,4),
  exp4 numeric(10,2), exp5 numeric(10,2), exp6 numeric(10,2), crtdat varchar(30));

create table tbzcjc (sysbh bigint primary key, jhbh varchar(20), bmid bigint, bmbh varchar(32), bmmc varchar(32),
  empid bigint, empbh varchar(32), empmc varchar(32), zcid bigint, zcbh varchar(32), zcmc varchar(50),
  ggxh varchar(150), dw varchar(10), dj numeric(19,4), jyrq varchar(20), ghrq varchar(20), sjrq numeric(19,4),
  jysl numeric(19,4) default 0, ghsl numeric(19,4) default 0, ghmc varchar(32), sjghrq varchar(20), yt varchar(32),
  memo varchar(100), crtgh varchar(20), crtnam varchar(32), crtdat varchar(30), shgh varchar(20), shnan varchar(32),
  shdat varchar(30), shzt varchar(20) default '待审核');
create table tbzcwx (sysbh bigint primary key, wxbh varchar(20), bmid bigint, bmbh varchar(32), bmmc varchar(32),
  empid bigint, empbh varchar(32), empmc varchar(32), wxgys varchar(32), zcid bigint, zcbh varchar(32),
  zcmc varchar(50), ggxh varchar(150), dw varchar(10), dj numeric(19,4), wxrq varchar(20), sjrq numeric(19,4),
  wxsl numeric(19,4) default 0, ghpj varchar(150), memo varchar(100), crtgh varchar(20), crtnam varchar(32),
  crtdat varchar(30), shgh varchar(20), shnam varchar(32), shdat varchar(30), shzt varchar(20) default '待审核');
create table tbzcbf (sysbh bigint primary key, bfbh varchar(20), bmid bigint, bmbh varchar(32), bmmc varchar(32),
  empid bigint, empbh varchar(32), empmc varchar(32), zcid bigint, zcpcid bigint, zcbh varchar(32), zcmc varchar(50),
  ggxh varchar(150), dw varchar(10), dj numeric(19,4), bfrq varchar(20), sjrq numeric(19,4),
  bfsl numeric(19,4) default 0, bfjg varchar(150), memo varchar(100), exp1 varchar(32), crtgh varchar(20),
  crtnam varchar(32), crtdat varchar(30), shgh varchar(20), shnam varchar(32), shdat varchar(30),
  shzt varchar(20) default '待审核');
create table tbzcdj (sysbh bigint primary key, djbh varchar(20), bmid bigint, bmbh varchar(32), bmmc varchar(32),
  empid bigint, empbh varchar(32), empmc varchar(32), djgys varchar(100), zcid bigint, pcid bigint, zcbh varchar(32),
  zcmc varchar(50), ggxh varchar(150), dw varchar(10), dj numeric(19,4), djrq varchar(20), sjrq varchar(20),
  djsl numeric(19,4) default 0, ghpj varchar(150), djff varchar(50), memo varchar(100), crtgh varchar(20),
  crtnam varchar(32), crtdat varchar(30), shgh varchar(20), shnam varchar(32), shdat varchar(30),
  shzt varchar(20) default '待审核');
create table tbzcupdate (sysbh bigint primary key, bdbh varchar(20), zcbh varchar(20), zcmc varchar(50), zcid bigint,
  bdrq varchar(20), bdfs varchar(30), bdyy varchar(50), yz1 numeric(19,4), zj1 numeric(19,4), czl1 numeric(19,4),
  ycz1 numeric(19,4), yztz1 numeric(19,4), gzlall1 numeric(19,4), gzl1 numeric(19,4), jtzj1 boolean,
  sscz1 numeric(19,4), yz2 numeric(19,4), zj2 numeric(19,4), czl2 numeric(19,4), ycz2 numeric(19,4),
  yztz2 numeric(19,4), gzlall2 numeric(19,4), gzl2 numeric(19,4), jtzj2 boolean, sscz2 numeric(19,4),
  iscszje boolean, memo varchar(50), bd1 char(10), bd2 char(10), bd3 char(10), bd4 char(10), bd5 char(10),
  crtgh varchar(20), crtnam varchar(30), crtdat varchar(30), shgh varchar(20), shnam varchar(30), shdat varchar(30),
  shzt varchar(20) default '待审核');

-- ---------------------------------------------------------------------------------------------
-- 4. Views
-- ---------------------------------------------------------------------------------------------
-- trees: node id, parent id, code, name (same four columns for both trees)
create view vtbzctyp as select sysid, preid, typbh, typnam from tbzctyp;
create view vdepartments as
  select sysbh as sysid, preid, 部門編號 as typbh, 部門名稱 as typnam from departments;

-- asset rows with lent (JCSL), scrapped (BFSL) and stock (KCSL) quantities and the borrow /
-- scrap status they give (BDFS, SYZT)
create view vtbzclist as
select l.sysbh, l.zcbh, l.typid, l.typbh, l.typnam, l.zcmc, l.ggxh, l.gysmc, l.zzsmc, l.jflb,
  (case when q.jcsl <= 0 then '未借出'
        when q.jcsl < coalesce(l.sl,0) - q.bfsl then '部分借出' else '借出完毕' end)::varchar(50) as bdfs,
  l.dw, l.sl, l.rzrq, l.syrq, l.cfdd, l.jjyt,
  (case when q.bfsl <= 0 then '可用状态'
        when q.bfsl < coalesce(l.sl,0) then '部分报废' else '报废完毕' end)::varchar(30) as syzt,
  l.jtzj, l.cd, l.memo, l.yz, l.zj, l.yztz, l.zjqj, l.zjff, l.czl, l.ycz, l.yjtqj, l.gzlall, l.gzl, l.jtqj,
  l.jgqj, l.zjff1, l.zjqjs, l.exp1, l.exp2, l.exp3, l.exp4, l.exp5, l.exp6, l.crtgh, l.crtnam, l.crtdat,
  l.shgh, l.shnam, l.shdat, l.shzt, l.db, l.zcid, l.dj, l.je, l.zjyl, l.sscz,
  coalesce(l.yz,0) - coalesce(l.zj,0) as zcjz,
  coalesce(l.yz,0) - coalesce(l.zj,0) - coalesce(l.yztz,0) as zcje,
  q.jcsl, q.bfsl, coalesce(l.sl,0) - q.jcsl - q.bfsl as kcsl
from tbzclist l
cross join lateral (select
  coalesce((select sum(coalesce(c.jysl,0) - coalesce(c.ghsl,0)) from tbzcjc c where c.zcid = l.sysbh), 0)::double precision as jcsl,
  coalesce((select sum(coalesce(b.bfsl,0)) from tbzcbf b
            where coalesce(nullif(b.zcpcid,0), b.zcid) = l.sysbh), 0)::double precision as bfsl) q;

create view vtbzclist1 as select * from vtbzclist;
-- an asset with its purchase batches (DB=1 rows whose ZCID is the card)
create view vtbzclist2 as select * from vtbzclist;
-- depreciation worksheet of the current period (ufrmZcgetzj, Tag 210040)
-- (the grid merges JFLB and TYPNAM and tests JTZJ, so these are never null)
create view vtbzclistz as
select v.sysbh, coalesce(v.jflb, '')::varchar(50) as jflb, coalesce(v.typnam, '')::varchar(30) as typnam, v.typid,
  v.typbh, v.zcbh, v.zcmc, v.ggxh, v.exp3, v.exp2, coalesce(v.jtzj, false) as jtzj, v.zjff, v.zjff1, v.zjqjs, v.zjqj,
  v.yjtqj, v.yz, v.czl, v.ycz, v.zj, v.zcjz, v.gzlall, v.gzl, v.exp1, v.exp5, v.exp6, v.exp4, v.sl, v.bfsl, v.db, v.zcid
from vtbzclist v;

create view vtbzclistzj as
select h.id as sysbh, h.yer, h.zcid, h.db, h.zcbh, h.zcmc, h.ggxh, h.typid, h.typbh,
  coalesce(h.typnam, '')::varchar(30) as typnam, coalesce(h.jflb, '')::varchar(50) as jflb, h.exp3,
  h.exp2, h.zjff, h.zjff1, coalesce(h.jtzj, false) as jtzj, h.yz, h.ycz, h.zj, coalesce(h.yz,0) - coalesce(h.zj,0) as zcjz, h.zjqj, h.yjtqj,
  h.gzlall, h.gzl, h.exp4, h.exp5, h.exp6, h.crtdat
from tbzclistzjls h;

create view vtbzcjc as
select c.*, coalesce(c.jysl,0) - coalesce(c.ghsl,0) as wghsl, coalesce(c.dj,0) * coalesce(c.jysl,0) as je,
  l.typid, l.typbh, l.typnam
from tbzcjc c left join tbzclist l on l.sysbh = c.zcid;
create view vtbzcwx as
select w.*, coalesce(w.dj,0) * coalesce(w.wxsl,0) as je, 0::numeric as jysl, 0::numeric as ghsl,
  l.typid, l.typbh, l.typnam
from tbzcwx w left join tbzclist l on l.sysbh = w.zcid;
create view vtbzcbf as
select b.*, coalesce(b.dj,0) * coalesce(b.bfsl,0) as je, 0::numeric as jysl, 0::numeric as ghsl,
  l.typid, l.typbh, l.typnam
from tbzcbf b left join tbzclist l on l.sysbh = coalesce(nullif(b.zcpcid,0), b.zcid);
create view vtbzcdj as
select d.*, coalesce(d.dj,0) * coalesce(d.djsl,0) as je, 0::numeric as jysl, 0::numeric as ghsl,
  l.typid, l.typbh, l.typnam
from tbzcdj d left join tbzclist l on l.sysbh = coalesce(nullif(d.pcid,0), d.zcid);
create view vtbzcupdate as select u.*, u.crtgh as cjr, u.crtnam as cjrnam, u.crtdat as cjrq from tbzcupdate u;

-- ---------------------------------------------------------------------------------------------
-- 5. Stored procedures
-- ---------------------------------------------------------------------------------------------
-- getNumber(table, column, mode, condition) -> new number (the @P5 output).
-- mode 0: a new SYSBH from the one system-wide sequence.
-- mode n > 0: the next business code of the column among rows meeting the condition: the
-- largest all-digit code plus one, zero-padded to n digits (mode 6: 000001, mode 4: 0001).
create function getnumber(p1 varchar, p2 varchar, p3 integer, p4 varchar)
returns varchar language plpgsql as $$
declare
  v_max numeric;
  v_cond text := coalesce(nullif(trim(p4), ''), '(1=1)');
begin
  if coalesce(p3, 0) = 0 then
    return nextval('sysbh_seq')::varchar;
  end if;
  execute format('select max((%1$s)::numeric) from %2$s where (%1$s)::text ~ ''^[0-9]+$'' and (%3$s)',
                 p2, p1, v_cond) into v_max;
  return lpad((coalesce(v_max, 0) + 1)::bigint::text, p3, '0');
end $$;

-- the month amounts of a depreciation plan over zjqj months of (yz - ycz)
create function zcschedule(p_yz numeric, p_ycz numeric, p_months integer, p_zjff varchar, p_zjqjs integer)
returns table(n integer, yzj numeric) language plpgsql as $$
declare
  v_base numeric := coalesce(p_yz,0) - coalesce(p_ycz,0);
  v_years integer;
  v_y integer; v_m integer; v_inyear integer;
  v_year numeric; v_net numeric; v_done numeric := 0; v_ydone numeric; v_tail integer; v_amt numeric;
begin
  if coalesce(p_months,0) <= 0 or v_base <= 0 then return; end if;
  v_years := ceil(p_months / 12.0);
  v_net := coalesce(p_yz,0);
  v_tail := least(case when p_zjff = '双倍余额递减法' then coalesce(nullif(p_zjqjs,0), 2) else 0 end, v_years);
  for v_y in 1 .. v_years loop
    v_inyear := least(12, p_months - 12 * (v_y - 1));
    if p_zjff = '年数总和法' then
      v_year := v_base * (v_years - v_y + 1) / (v_years * (v_years + 1) / 2.0);
    elsif p_zjff = '双倍余额递减法' then
      if v_y > v_years - v_tail then
        v_year := (v_net - coalesce(p_ycz,0)) / (v_years - v_y + 1);
      else
        v_year := least(v_net * 24 / p_months, v_net - coalesce(p_ycz,0));
      end if;
    else  -- 平均年限法 (straight line)
      v_year := v_base * v_inyear / p_months;
    end if;
    v_ydone := 0;
    for v_m in 1 .. v_inyear loop
      n := 12 * (v_y - 1) + v_m;
      if n = p_months then
        v_amt := v_base - v_done;            -- the last month takes the rounding rest
      elsif v_m = v_inyear then
        v_amt := round(v_year, 2) - v_ydone; -- so does the last month of each year
      else
        v_amt := round(v_year / v_inyear, 2);
      end if;
      yzj := v_amt;
      v_done := v_done + v_amt;
      v_ydone := v_ydone + v_amt;
      return next;
    end loop;
    v_net := v_net - v_year;
  end loop;
end $$;

-- 'yyyyMM' plus n months
create function zcperiod(p_start varchar, p_add integer) returns varchar language sql immutable as $$
  select to_char(to_date(p_start || '01', 'YYYYMMDD') + make_interval(months => p_add), 'YYYYMM')
$$;

-- the current depreciation period 'yyyyMM' from tbcwparam
create function zcnowperiod() returns varchar language sql stable as $$
  select lpad(trim((select valstr from tbcwparam where namstr = 'cknownian')), 4, '0')
      || lpad(trim((select valstr from tbcwparam where namstr = 'cknowyue')), 2, '0')
$$;

-- spcomputerZJ(@did asset SYSBH, @pno employee, @str ''): rebuilds the asset's month plan
-- (tbzclistzjbz: n, qj, yzj, accumulated yjt) and year plan (tbzclistzjbz1) over the whole life:
-- 平均年限法 (YZ-YCZ)/ZJQJ a month; 年数总和法 year y (YZ-YCZ)*(N-y+1)/(N(N+1)/2); 双倍余额递减法
-- net value*2/N a year, the last ZJQJS years (default 2) share what is left above YCZ evenly; each
-- year's amount is spread over its months (/12). 工作量法 plans the total workload GZLALL evenly
-- over ZJQJ months (no plan without both). Month YJTQJ+1 at entry is the period EXP1: the YJTQJ
-- months were taken before EXP1 (postings made here since then are not counted).
create function spcomputerzj(p_did bigint, p_pno varchar default '', p_str varchar default '')
returns void language plpgsql as $$
declare
  r tbzclist%rowtype;
  v_start varchar(6);
  v_before integer;
begin
  select * into r from tbzclist where sysbh = p_did;
  if not found then raise exception '资产不存在: %', p_did; end if;
  delete from tbzclistzjbz where bh = p_did;
  delete from tbzclistzjbz1 where bh = p_did;
  if not coalesce(r.jtzj, false) then return; end if;
  if coalesce(r.zjff, '') = '工作量法' and coalesce(r.gzlall, 0) <= 0 then return; end if;
  v_start := case when coalesce(r.exp1, '') ~ '^[0-9]{6}$' then r.exp1 else zcnowperiod() end;
  v_before := greatest(0, coalesce(r.yjtqj, 0) - (select count(*) from tbzclistzjls h where h.zcid = p_did));
  v_start := zcperiod(v_start, -v_before);
  insert into tbzclistzjbz (bh, n, qj, qjy, qjn, yzj, yjt)
  select p_did, s.n, p.qj, substr(p.qj, 5, 2), substr(p.qj, 1, 4), s.yzj,
         sum(s.yzj) over (order by s.n)
  from zcschedule(r.yz, r.ycz::numeric, r.zjqj, r.zjff, r.zjqjs) s
  cross join lateral (select zcperiod(v_start, s.n - 1) as qj) p
  order by s.n;
  insert into tbzclistzjbz1 (bh, n, yzj, yjt)
  select p_did, y.n, y.yzj, sum(y.yzj) over (order by y.n)
  from (select (s.n - 1) / 12 + 1 as n, sum(s.yzj) as yzj
        from zcschedule(r.yz, r.ycz::numeric, r.zjqj, r.zjff, r.zjqjs) s group by 1) y
  order by y.n;
end $$;

-- spChk1Countzj(@did 0 = all, @pno, @str): this period's depreciation into EXP4 for every asset
-- (by its method; the workload method from this period's workload EXP6), the amount posted in
-- the previous period into EXP5.
create function spchk1countzj(p_did bigint default 0, p_pno varchar default '', p_str varchar default '')
returns void language plpgsql as $$
declare
  v_now varchar(6) := zcnowperiod();
  v_prev varchar(6) := zcperiod(zcnowperiod(), -1);
begin
  update tbzclist l set
    exp5 = coalesce((select sum(h.exp4) from tbzclistzjls h where h.zcid = l.sysbh and h.yer = v_prev), 0),
    exp4 = case
      when not coalesce(l.jtzj, false) then 0
      when coalesce(l.exp1, '') > v_now then 0
      when v.bfsl >= coalesce(l.sl, 0) and coalesce(l.sl, 0) > 0 then 0
      when coalesce(l.zjff, '') = '工作量法' then
        case when coalesce(l.gzlall, 0) <= 0 then 0
             else greatest(0, least(round(coalesce(l.exp6, 0) * (coalesce(l.yz,0) - coalesce(l.ycz,0)::numeric) / l.gzlall, 2),
                                    coalesce(l.yz,0) - coalesce(l.ycz,0)::numeric - coalesce(l.zj,0))) end
      when coalesce(l.yjtqj, 0) >= coalesce(l.zjqj, 0) then 0
      else greatest(0, least(
             coalesce((select z.yzj from tbzclistzjbz z where z.bh = l.sysbh and z.n = coalesce(l.yjtqj,0) + 1 limit 1),
                      (select s.yzj from zcschedule(l.yz, l.ycz::numeric, l.zjqj, l.zjff, l.zjqjs) s
                        where s.n = coalesce(l.yjtqj,0) + 1), 0),
             coalesce(l.yz,0) - coalesce(l.ycz,0)::numeric - coalesce(l.zj,0)))
    end
  from vtbzclist v
  where v.sysbh = l.sysbh and (coalesce(p_did, 0) = 0 or l.sysbh = p_did);
end $$;

-- used workload after a period: the period's workload added, at most the planned total
create function zcgzl(p_gzl numeric, p_gzlall numeric, p_exp6 numeric, p_zjff varchar) returns numeric
language sql immutable as $$
  select case when p_zjff is distinct from '工作量法' then coalesce(p_gzl,0)
              when coalesce(p_gzlall,0) > 0 then least(coalesce(p_gzl,0) + coalesce(p_exp6,0), p_gzlall)
              else coalesce(p_gzl,0) + coalesce(p_exp6,0) end
$$;

-- spZccountjz(@NY 'yyyyMM'): posts the period. Each depreciating asset with an amount adds EXP4
-- to ZJ, one month to YJTQJ (workload method: EXP6 to GZL), and gets a row in the history behind
-- vTbzclistZJ; then tbcwparam moves to the next month and the new period is computed.
create function spzccountjz(p_ny varchar) returns void language plpgsql as $$
declare
  v_ny varchar(6) := trim(coalesce(p_ny, ''));
  v_next varchar(6);
begin
  if v_ny !~ '^[0-9]{6}$' then raise exception '期间格式不正确: %', p_ny; end if;
  if exists (select 1 from tbzclistzjls where yer = v_ny) then
    raise exception '%期间的折旧已经计提过了', v_ny;
  end if;
  insert into tbzclistzjls (yer, zcid, db, zcbh, zcmc, ggxh, typid, typbh, typnam, jflb, exp3, exp2, zjff, zjff1,
    jtzj, yz, ycz, zj, zjqj, yjtqj, gzlall, gzl, exp4, exp5, exp6, crtdat)
  select v_ny, sysbh, db, zcbh, zcmc, ggxh, typid, typbh, typnam, jflb, exp3, exp2, zjff, zjff1,
    jtzj, yz, ycz, coalesce(zj,0) + coalesce(exp4,0), zjqj, coalesce(yjtqj,0) + 1, gzlall,
    zcgzl(gzl, gzlall, exp6, zjff), exp4, exp5, exp6, to_char(now(), 'YYYY-MM-DD HH24:MI:SS')
  from tbzclist
  where coalesce(jtzj, false) and coalesce(exp4, 0) <> 0
  order by zcbh;
  update tbzclist set
    zj = coalesce(zj,0) + coalesce(exp4,0),
    yjtqj = coalesce(yjtqj,0) + 1,
    gzl = zcgzl(gzl, gzlall, exp6, zjff)
  where coalesce(jtzj, false) and coalesce(exp4, 0) <> 0;
  v_next := zcperiod(v_ny, 1);
  update tbcwparam set valstr = substr(v_next, 1, 4) where namstr = 'cknownian';
  update tbcwparam set valstr = substr(v_next, 5, 2) where namstr = 'cknowyue';
  update tbzclist set exp6 = 0;
  perform spchk1countzj(0, '', '');
end $$;

-- spZcbdSh(@sysbh, @bh, @str), step procedure of 资产异动 (hj1_proc, run after 审核 sets the status):
-- an approved change (tbzcupdate) writes its after-values (…2) into its card (tbzclist row ZCID) and,
-- with ISCSZJE, rebuilds the card's schedule by spcomputerZJ. spZcbdShF (hj1_proc_f, 反审核) puts
-- the before-values (…1) back the same way. Both return the message the approval shows.
create function spzcbdsh(p_sysbh bigint, p_bh varchar default '', p_str varchar default '', p_undo boolean default false)
returns varchar language plpgsql as $$
declare
  u tbzcupdate%rowtype;
begin
  select * into u from tbzcupdate where sysbh = p_sysbh;
  if not p_undo and u.shzt is distinct from '已审核' then return ''; end if;  -- not approved (未通过)
  if p_undo then
    select u.yz1, u.zj1, u.czl1, u.ycz1, u.yztz1, u.gzlall1, u.gzl1, u.jtzj1, u.sscz1
      into u.yz2, u.zj2, u.czl2, u.ycz2, u.yztz2, u.gzlall2, u.gzl2, u.jtzj2, u.sscz2;
  end if;
  update tbzclist set yz = u.yz2, zj = u.zj2, czl = u.czl2, ycz = u.ycz2, yztz = u.yztz2, gzlall = u.gzlall2,
    gzl = u.gzl2, jtzj = u.jtzj2, sscz = u.sscz2 where sysbh = u.zcid;
  if coalesce(u.iscszje, false) then perform spcomputerzj(u.zcid, u.shgh, ''); end if;
  return format('异动单%s已%s资产%s(%s)', u.bdbh, case when p_undo then '撤消，恢复了' else '审核，更新了' end, u.zcbh, u.zcmc);
end $$;
create function spzcbdshf(p_sysbh bigint, p_bh varchar default '', p_str varchar default '')
returns varchar language sql as $$ select spzcbdsh(p_sysbh, p_bh, p_str, true) $$;

-- ---------------------------------------------------------------------------------------------
-- 6. Rows the program needs
-- ---------------------------------------------------------------------------------------------
insert into tbsysparam values ('version', '2012.01.01'), ('upnow', '0'), ('mpsdatstyle', '0');
insert into tbcwparam values ('cknownian', '2013'), ('cknowyue', '01');

insert into departments (sysbh, 部門編號, 部門名稱, preid, avaid) values (1, '01', '总经办', 0, 'T');
insert into employees (sysbh, 員工編號, 員工姓名, username, 工號, password, 部門, dept, 職務, 就職日期, zzzt, pwdvaliddays)
  values (1, 'SYS01', '系统管理员', 'SYS01', 'SYS01', '', '01', '总经办', '管理员', '2013-01-01', '在职', 1);
insert into tbsysuser (yhid, grpid, yhgh, isusrtrt, isgrptrt, isadmin) values (1, 1, 'SYS01', 1, 1, 1);

insert into tbsystyp (kind, val) values
  ('公司名称', '本公司'),
  ('存放位置', '办公室'), ('存放位置', '仓库'), ('存放位置', '车间'),
  ('运行状态', '可用状态'), ('运行状态', '部分报废'), ('运行状态', '报废完毕'),
  ('经济用途', '经营用'), ('经济用途', '非经营用'),
  ('变动方式', '未借出'), ('变动方式', '部分借出'), ('变动方式', '借出完毕'),
  ('计费方向', '管理费用'), ('计费方向', '制造费用'), ('计费方向', '销售费用'),
  ('折旧方法', '平均年限法'), ('折旧方法', '工作量法'), ('折旧方法', '双倍余额递减法'), ('折旧方法', '年数总和法'),
  ('异动方式', '原值调整'), ('异动方式', '累计折旧调整'), ('异动方式', '减值准备调整'), ('异动方式', '折旧方法调整'),
  ('点检方案', '日常点检'), ('点检方案', '定期检修');

insert into tbzctyp (sysid, preid, typbh, typnam) values
  (1, 0, '01', '办公设备'), (2, 0, '02', '生产设备'),
  (3, 1, '0101', '电脑'), (4, 1, '0102', '打印机'), (5, 2, '0201', '机床');

-- module configuration: one row per face button Tag (event) and per BH a form opens
insert into tbsysmenusub (event, frmnam, modnam, modbh, mgrdtab, masttab, mastkey, mastkeystr, dgrddet1, dgrddet2,
  defwhere, orderpx, mastdat, zd1, zd2, zd3, zd4, maxkey, autobh)
values
  (210010, 'ufrmZclist', '资产登记', '1', 'vTbzclist', 'TBZCLIST', 'SYSBH', 'ZCBH', 'TBZCLISTZJBZ', 'TBZCLISTZJBZ1',
   '(DB=0)', ' order by ZCBH', 'RZRQ', 'ZCBH', 'ZCMC', 'GGXH', 'TYPNAM', 'ZCBH', '1'),
  (210020, 'ufrmZclist2', '资产采购', '1', 'vTbzclist', 'TBZCLIST', 'SYSBH', 'ZCBH', 'TBZCLISTZJBZ', 'TBZCLISTZJBZ1',
   '(DB=1)', ' order by ZCBH', 'RZRQ', 'ZCBH', 'ZCMC', 'GGXH', 'SSCZ', 'ZCBH', '0'),
  (210021, 'AssetInspectionForm2', '资产借用与归还', '1', 'vTbzcjc', 'TBZCJC', 'SYSBH', 'JHBH', '', '',
   '(1=1)', ' order by JHBH', 'JYRQ', 'JHBH', 'ZCBH', 'ZCMC', 'EMPMC', 'JHBH', '1'),
  (210022, 'AssetRepairForm', '资产维修', '1', 'vTbzcwx', 'TBZCWX', 'SYSBH', 'WXBH', '', '',
   '(1=1)', ' order by WXBH', 'WXRQ', 'WXBH', 'ZCBH', 'ZCMC', 'WXGYS', 'WXBH', '1'),
  (210023, 'ScrapAssetForm', '资产报废', '1', 'vTbzcbf', 'TBZCBF', 'SYSBH', 'BFBH', '', '',
   '(1=1)', ' order by BFBH', 'BFRQ', 'BFBH', 'ZCBH', 'ZCMC', 'BFJG', 'BFBH', '1'),
  (210024, 'AssetInspectionForm', '资产定检', '1', 'vTbzcdj', 'TBZCDJ', 'SYSBH', 'DJBH', '', '',
   '(1=1)', ' order by DJBH', 'DJRQ', 'DJBH', 'ZCBH', 'ZCMC', 'DJGYS', 'DJBH', '1'),
  (210025, 'ufrmZclist1', '资产查询', '1', 'vTbzclist1', 'TBZCLIST', 'SYSBH', 'ZCBH', '', '',
   '(DB=0)', ' order by ZCBH', 'RZRQ', 'ZCBH', 'ZCMC', 'GGXH', 'TYPNAM', 'ZCBH', '0'),
  (210026, 'ufrmZcbd', '资产异动', '1', 'vTbzcupdate', 'TBZCUPDATE', 'SYSBH', 'BDBH', '', '',
   '(1=1)', ' order by BDBH', 'BDRQ', 'BDBH', 'ZCBH', 'ZCMC', 'BDFS', 'BDBH', '1'),
  (210040, 'ufrmZcgetzj', '计提折旧', '1', 'vTbzclistz', 'TBZCLIST', 'SYSBH', 'ZCBH', '', '',
   '(1=1)', ' order by JFLB,TYPNAM,ZCBH', '', 'ZCBH', 'ZCMC', 'TYPNAM', '', '', '0'),
  (210050, 'ufrmZcgetzj', '折旧明细', '1', 'vTbzclistZJ', 'TBZCLISTZJLS', 'SYSBH', 'ZCBH', '', '',
   '(1=1)', ' order by YER,JFLB,TYPNAM,ZCBH', 'YER', 'ZCBH', 'ZCMC', 'TYPNAM', '', '', '0'),
  (210060, 'ufrmsysLog', '操作日志', '1', 'tbsysevent', 'tbsysevent', 'ID', '', '', '',
   '(1=1)', ' order by id desc', 'DAT', 'EMPNAM', 'SHTYP', 'EVENTSTR', 'EMPNO', '', '0'),
  (170100, 'ufrmFindOne', '部门资料', '1', 'departments', 'departments', 'SYSBH', '部門編號', '', '',
   '(1=1)', ' order by 部門編號', '', '部門編號', '部門名稱', '', '', '部門編號', '0'),
  (170101, 'ufrmFindOne', '员工资料', '1', 'employees', 'employees', 'SYSBH', '員工編號', '', '',
   '(1=1)', ' order by 員工編號', '就職日期', '員工編號', '員工姓名', 'DEPT', '職務', '員工編號', '0'),
  (100100, 'ufrmType', '基础资料', '1', 'tbsystyp', 'tbsystyp', 'BH', '', '', '',
   '(1=1)', ' order by bh', '', 'KIND', 'VAL', 'MEMO', '', '', '0');
update tbsysmenusub set searchtabnam = mgrdtab, codenam = mastkey;

-- approval step 1 (审核) on the six record modules; approved records can be neither saved nor deleted
update tbsysmenusub set hj1_hjnam = '审核', hj1_cznam = '审核', hj1_cznam_f = '反审核',
  hj1_kszt = '待审核', hj1_jszt = '已审核', hj1_fdzt = '未通过',
  hj1_insstafied = 'SHZT', hj1_insnamfied = 'SHNAM', hj1_insghfied = 'SHGH', hj1_insdatfied = 'SHDAT',
  hj1_cond = '(isnull(SHZT,'''')<>''已审核'')', hj1_cond_f = '(isnull(SHZT,'''') in (''已审核'',''未通过''))',
  hj1_xglimit = '(SHZT=''已审核'')', hj1_dellimit = '(SHZT=''已审核'')'
where event in (210010, 210020, 210021, 210022, 210023, 210024, 210026);
update tbsysmenusub set hj1_insnamfied = 'SHNAN' where event = 210021;
update tbsysmenusub set hj1_proc = 'spZcbdSh', hj1_proc_f = 'spZcbdShF' where event = 210026;

-- the card modules hand their depreciation plans to the printed card as detail tables
update tbsysmenusub set dettab1 = 'TBZCLISTZJBZ', dettab2 = 'TBZCLISTZJBZ1' where event in (210010, 210020);

-- SYS01 holds approval step A on every module with a step
insert into tbsysfindyh (bh, gh, findnam)
  select event, 'SYS01', 'A' from tbsysmenusub where hj1_hjnam <> '';
