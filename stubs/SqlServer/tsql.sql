-- Part of the SQL Server stand-in (not the real product): the T-SQL functions, operators and casts
-- that PostgreSQL lacks, as the translated batches call them. Run by the stand-in at start.
CREATE EXTENSION IF NOT EXISTS citext;

-- Dates: day-first text ('15/12/2026 19:52:41', '15/3/2024 10:22:33 a. m.'), styles of CONVERT.
CREATE OR REPLACE FUNCTION tsql_datetime(text, integer) RETURNS timestamp(3) LANGUAGE plpgsql STABLE AS $f$
DECLARE s text := btrim(coalesce($1, ''));
BEGIN
  IF $1 IS NULL THEN RETURN NULL; END IF;
  IF s = '' THEN RETURN timestamp '1900-01-01'; END IF;
  s := regexp_replace(s, '\s*a\.?\s*m\.?\s*$', ' AM', 'i');
  s := regexp_replace(s, '\s*p\.?\s*m\.?\s*$', ' PM', 'i');
  IF $2 IN (1, 101, 10, 110) AND s ~ '^\d{1,2}[/.-]\d{1,2}[/.-]\d{2,4}' THEN
    s := regexp_replace(s, '^(\d{1,2})([/.-])(\d{1,2})', '\3\2\1');
  END IF;
  RETURN timestamp_in(s::cstring, 0, 3);
END $f$;
CREATE OR REPLACE FUNCTION tsql_datetime(timestamp, integer) RETURNS timestamp(3) LANGUAGE sql IMMUTABLE AS 'SELECT $1::timestamp(3)';
CREATE OR REPLACE FUNCTION tsql_datetime(date, integer) RETURNS timestamp(3) LANGUAGE sql IMMUTABLE AS 'SELECT $1::timestamp(3)';
CREATE OR REPLACE FUNCTION tsql_datetime(numeric, integer) RETURNS timestamp(3) LANGUAGE sql IMMUTABLE AS $f$SELECT (timestamp '1900-01-01' + $1 * interval '1 day')::timestamp(3)$f$;
CREATE OR REPLACE FUNCTION tsql_datetime(text) RETURNS timestamp(3) LANGUAGE sql STABLE AS 'SELECT tsql_datetime($1, 0)';
CREATE OR REPLACE FUNCTION tsql_datetime(citext) RETURNS timestamp(3) LANGUAGE sql STABLE AS 'SELECT tsql_datetime($1::text, 0)';

CREATE OR REPLACE FUNCTION tsql_fmt(timestamp, integer) RETURNS text LANGUAGE sql IMMUTABLE AS $f$
SELECT CASE $2
  WHEN 1 THEN to_char($1, 'MM/DD/YY') WHEN 101 THEN to_char($1, 'MM/DD/YYYY')
  WHEN 2 THEN to_char($1, 'YY.MM.DD') WHEN 102 THEN to_char($1, 'YYYY.MM.DD')
  WHEN 3 THEN to_char($1, 'DD/MM/YY') WHEN 103 THEN to_char($1, 'DD/MM/YYYY')
  WHEN 4 THEN to_char($1, 'DD.MM.YY') WHEN 104 THEN to_char($1, 'DD.MM.YYYY')
  WHEN 5 THEN to_char($1, 'DD-MM-YY') WHEN 105 THEN to_char($1, 'DD-MM-YYYY')
  WHEN 6 THEN to_char($1, 'DD Mon YY') WHEN 106 THEN to_char($1, 'DD Mon YYYY')
  WHEN 8 THEN to_char($1, 'HH24:MI:SS') WHEN 108 THEN to_char($1, 'HH24:MI:SS')
  WHEN 10 THEN to_char($1, 'MM-DD-YY') WHEN 110 THEN to_char($1, 'MM-DD-YYYY')
  WHEN 11 THEN to_char($1, 'YY/MM/DD') WHEN 111 THEN to_char($1, 'YYYY/MM/DD')
  WHEN 12 THEN to_char($1, 'YYMMDD') WHEN 112 THEN to_char($1, 'YYYYMMDD')
  WHEN 20 THEN to_char($1, 'YYYY-MM-DD HH24:MI:SS') WHEN 120 THEN to_char($1, 'YYYY-MM-DD HH24:MI:SS')
  WHEN 21 THEN to_char($1, 'YYYY-MM-DD HH24:MI:SS.MS') WHEN 121 THEN to_char($1, 'YYYY-MM-DD HH24:MI:SS.MS')
  WHEN 23 THEN to_char($1, 'YYYY-MM-DD') WHEN 126 THEN to_char($1, 'YYYY-MM-DD"T"HH24:MI:SS.MS')
  ELSE to_char($1, 'Mon DD YYYY HH12:MIAM') END$f$;
CREATE OR REPLACE FUNCTION tsql_fmt(date, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT tsql_fmt($1::timestamp, $2)';
CREATE OR REPLACE FUNCTION tsql_fmt(text, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1';
CREATE OR REPLACE FUNCTION tsql_fmt(citext, integer) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT $1';
CREATE OR REPLACE FUNCTION tsql_fmt(numeric, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1::text';
CREATE OR REPLACE FUNCTION tsql_fmt(bigint, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1::text';
CREATE OR REPLACE FUNCTION tsql_fmt(integer, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1::text';
CREATE OR REPLACE FUNCTION tsql_fmt(double precision, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1::text';
CREATE OR REPLACE FUNCTION tsql_fmt(boolean, integer) RETURNS text LANGUAGE sql IMMUTABLE AS $f$SELECT CASE WHEN $1 THEN '1' ELSE '0' END$f$;
CREATE OR REPLACE FUNCTION tsql_fmt(uuid, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT upper($1::text)';

CREATE OR REPLACE FUNCTION tsql_trunc(numeric) RETURNS numeric LANGUAGE sql IMMUTABLE AS 'SELECT trunc($1)';
CREATE OR REPLACE FUNCTION tsql_trunc(double precision) RETURNS numeric LANGUAGE sql IMMUTABLE AS 'SELECT trunc($1::numeric)';
CREATE OR REPLACE FUNCTION tsql_trunc(text) RETURNS numeric LANGUAGE sql IMMUTABLE AS $f$SELECT trunc(coalesce(nullif(btrim($1), ''), '0')::numeric)$f$;
CREATE OR REPLACE FUNCTION tsql_trunc(boolean) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT $1::integer';
CREATE OR REPLACE FUNCTION tsql_bit(numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 <> 0';
CREATE OR REPLACE FUNCTION tsql_bit(text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$SELECT CASE WHEN btrim($1) ~ '^-?[0-9.]+$' THEN btrim($1)::numeric <> 0 ELSE btrim($1)::boolean END$f$;
CREATE OR REPLACE FUNCTION tsql_bit(boolean) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1';

CREATE OR REPLACE FUNCTION getdate() RETURNS timestamp(3) LANGUAGE sql VOLATILE AS 'SELECT clock_timestamp()::timestamp(3)';
CREATE OR REPLACE FUNCTION tsql_month(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(month FROM $1)::integer';
CREATE OR REPLACE FUNCTION tsql_year(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(year FROM $1)::integer';
CREATE OR REPLACE FUNCTION tsql_day(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(day FROM $1)::integer';
CREATE OR REPLACE FUNCTION tsql_month(text) RETURNS integer LANGUAGE sql STABLE AS 'SELECT tsql_month(tsql_datetime($1, 0))';
CREATE OR REPLACE FUNCTION tsql_year(text) RETURNS integer LANGUAGE sql STABLE AS 'SELECT tsql_year(tsql_datetime($1, 0))';
CREATE OR REPLACE FUNCTION tsql_day(text) RETURNS integer LANGUAGE sql STABLE AS 'SELECT tsql_day(tsql_datetime($1, 0))';

CREATE OR REPLACE FUNCTION tsql_interval(text) RETURNS interval LANGUAGE sql IMMUTABLE AS $f$
SELECT CASE $1 WHEN 'year' THEN interval '1 year' WHEN 'quarter' THEN interval '3 months' WHEN 'month' THEN interval '1 month'
  WHEN 'week' THEN interval '7 days' WHEN 'hour' THEN interval '1 hour' WHEN 'minute' THEN interval '1 minute'
  WHEN 'second' THEN interval '1 second' WHEN 'millisecond' THEN interval '1 millisecond' ELSE interval '1 day' END$f$;
CREATE OR REPLACE FUNCTION tsql_dateadd(text, numeric, timestamp) RETURNS timestamp(3) LANGUAGE sql IMMUTABLE AS
  'SELECT ($3 + trunc($2) * tsql_interval($1))::timestamp(3)';
CREATE OR REPLACE FUNCTION tsql_dateadd(text, numeric, text) RETURNS timestamp(3) LANGUAGE sql STABLE AS
  'SELECT tsql_dateadd($1, $2, tsql_datetime($3, 0))';
CREATE OR REPLACE FUNCTION tsql_datediff(text, timestamp, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $f$
SELECT CASE $1
  WHEN 'year' THEN extract(year FROM $3) - extract(year FROM $2)
  WHEN 'quarter' THEN (extract(year FROM $3) - extract(year FROM $2)) * 4 + extract(quarter FROM $3) - extract(quarter FROM $2)
  WHEN 'month' THEN (extract(year FROM $3) - extract(year FROM $2)) * 12 + extract(month FROM $3) - extract(month FROM $2)
  WHEN 'week' THEN (date_trunc('day', $3)::date - extract(dow FROM $3)::integer - (date_trunc('day', $2)::date - extract(dow FROM $2)::integer)) / 7
  WHEN 'hour' THEN extract(epoch FROM date_trunc('hour', $3) - date_trunc('hour', $2)) / 3600
  WHEN 'minute' THEN extract(epoch FROM date_trunc('minute', $3) - date_trunc('minute', $2)) / 60
  WHEN 'second' THEN extract(epoch FROM date_trunc('second', $3) - date_trunc('second', $2))
  WHEN 'millisecond' THEN extract(epoch FROM $3 - $2) * 1000
  ELSE $3::date - $2::date END::integer$f$;
CREATE OR REPLACE FUNCTION tsql_datediff(text, text, text) RETURNS integer LANGUAGE sql STABLE AS
  'SELECT tsql_datediff($1, tsql_datetime($2, 0), tsql_datetime($3, 0))';
CREATE OR REPLACE FUNCTION tsql_datediff(text, timestamp, text) RETURNS integer LANGUAGE sql STABLE AS
  'SELECT tsql_datediff($1, $2, tsql_datetime($3, 0))';
CREATE OR REPLACE FUNCTION tsql_datediff(text, text, timestamp) RETURNS integer LANGUAGE sql STABLE AS
  'SELECT tsql_datediff($1, tsql_datetime($2, 0), $3)';
CREATE OR REPLACE FUNCTION tsql_datepart(text, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $f$
SELECT CASE $1 WHEN 'weekday' THEN extract(dow FROM $2) + 1 WHEN 'millisecond' THEN extract(milliseconds FROM $2)::integer % 1000
  ELSE extract(epoch FROM interval '0') + date_part($1, $2) END::integer$f$;
CREATE OR REPLACE FUNCTION tsql_datepart(text, text) RETURNS integer LANGUAGE sql STABLE AS 'SELECT tsql_datepart($1, tsql_datetime($2, 0))';
CREATE OR REPLACE FUNCTION tsql_datename(text, timestamp) RETURNS text LANGUAGE sql IMMUTABLE AS $f$
SELECT CASE $1 WHEN 'month' THEN to_char($2, 'FMMonth') WHEN 'weekday' THEN to_char($2, 'FMDay') ELSE tsql_datepart($1, $2)::text END$f$;

-- Text.
CREATE OR REPLACE FUNCTION tsql_len(text) RETURNS integer LANGUAGE sql IMMUTABLE AS $f$SELECT length(rtrim($1, ' '))$f$;
CREATE OR REPLACE FUNCTION tsql_len(numeric) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT length($1::text)';
CREATE OR REPLACE FUNCTION tsql_len(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT length(tsql_fmt($1, 0))';
CREATE OR REPLACE FUNCTION tsql_charindex(text, text) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT strpos(lower($2), lower($1))';
CREATE OR REPLACE FUNCTION tsql_charindex(text, text, integer) RETURNS integer LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN strpos(lower(substr($2, greatest($3, 1))), lower($1)) = 0 THEN 0 ELSE strpos(lower(substr($2, greatest($3, 1))), lower($1)) + greatest($3, 1) - 1 END';
CREATE OR REPLACE FUNCTION tsql_space(integer) RETURNS text LANGUAGE sql IMMUTABLE AS $f$SELECT repeat(' ', $1)$f$;
CREATE OR REPLACE FUNCTION tsql_substring(text, integer, integer) RETURNS text LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN $2 < 1 THEN substr($1, 1, greatest($3 + $2 - 1, 0)) ELSE substr($1, $2, $3) END';
CREATE OR REPLACE FUNCTION tsql_substring(citext, integer, integer) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT tsql_substring($1::text, $2, $3)::citext';
CREATE OR REPLACE FUNCTION tsql_substring(numeric, integer, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT tsql_substring($1::text, $2, $3)';
CREATE OR REPLACE FUNCTION tsql_substring(timestamp, integer, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT tsql_substring(tsql_fmt($1, 0), $2, $3)';
CREATE OR REPLACE FUNCTION tsql_str(double precision) RETURNS text LANGUAGE sql IMMUTABLE AS $f$SELECT lpad(round($1)::text, 10)$f$;
CREATE OR REPLACE FUNCTION tsql_str(double precision, integer) RETURNS text LANGUAGE sql IMMUTABLE AS $f$SELECT lpad(round($1)::text, $2)$f$;
CREATE OR REPLACE FUNCTION tsql_str(double precision, integer, integer) RETURNS text LANGUAGE sql IMMUTABLE AS $f$SELECT lpad(round($1::numeric, $3)::text, $2)$f$;
CREATE OR REPLACE FUNCTION tsql_square(double precision) RETURNS double precision LANGUAGE sql IMMUTABLE AS 'SELECT $1 * $1';
CREATE OR REPLACE FUNCTION tsql_isnumeric(text) RETURNS integer LANGUAGE sql IMMUTABLE AS $f$SELECT CASE WHEN $1 ~ '^\s*[-+]?(\d+\.?\d*|\.\d+)([eE][-+]?\d+)?\s*$' THEN 1 ELSE 0 END$f$;
CREATE OR REPLACE FUNCTION tsql_isnumeric(numeric) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN $1 IS NULL THEN 0 ELSE 1 END';
CREATE OR REPLACE FUNCTION tsql_isdate(text) RETURNS integer LANGUAGE plpgsql STABLE AS $f$
BEGIN PERFORM tsql_datetime($1, 0); RETURN CASE WHEN btrim(coalesce($1, '')) = '' THEN 0 ELSE 1 END; EXCEPTION WHEN others THEN RETURN 0; END $f$;
CREATE OR REPLACE FUNCTION tsql_isdate(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN $1 IS NULL THEN 0 ELSE 1 END';
CREATE OR REPLACE FUNCTION round(double precision, integer) RETURNS double precision LANGUAGE sql IMMUTABLE AS 'SELECT round($1::numeric, $2)::double precision';
CREATE OR REPLACE FUNCTION round(double precision, integer, integer) RETURNS double precision LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN $3 = 0 THEN round($1::numeric, $2) ELSE trunc($1::numeric, $2) END::double precision';
CREATE OR REPLACE FUNCTION round(numeric, integer, integer) RETURNS numeric LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN $3 = 0 THEN round($1, $2) ELSE trunc($1, $2) END';

-- Case-insensitive text stays so through RTRIM/LTRIM; RTRIM/LTRIM take any type, as in SQL Server.
CREATE OR REPLACE FUNCTION rtrim(citext) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$SELECT rtrim($1::text, ' ')::citext$f$;
CREATE OR REPLACE FUNCTION ltrim(citext) RETURNS citext LANGUAGE sql IMMUTABLE AS $f$SELECT ltrim($1::text, ' ')::citext$f$;
CREATE OR REPLACE FUNCTION upper(citext) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT upper($1::text)::citext';
CREATE OR REPLACE FUNCTION lower(citext) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT lower($1::text)::citext';
DO $d$
DECLARE t text;
BEGIN
  FOREACH t IN ARRAY ARRAY['numeric', 'integer', 'bigint', 'smallint', 'double precision', 'timestamp', 'date', 'boolean'] LOOP
    EXECUTE format('CREATE OR REPLACE FUNCTION rtrim(%s) RETURNS text LANGUAGE sql IMMUTABLE AS ''SELECT rtrim(tsql_fmt($1, 0), '''' '''')''', t);
    EXECUTE format('CREATE OR REPLACE FUNCTION ltrim(%s) RETURNS text LANGUAGE sql IMMUTABLE AS ''SELECT ltrim(tsql_fmt($1, 0), '''' '''')''', t);
  END LOOP;
END $d$;

-- ISNULL(a, b): the type of a, b converted to it (ISNULL(code, 0), ISNULL(date, ''), ISNULL(text, 0)).
DO $d$
DECLARE t text; conv text;
BEGIN
  FOREACH t IN ARRAY ARRAY['citext', 'text', 'numeric', 'integer', 'bigint', 'smallint', 'double precision', 'real', 'timestamp', 'date', 'boolean', 'bytea', 'uuid'] LOOP
    EXECUTE format('CREATE OR REPLACE FUNCTION isnull(%1$s, %1$s) RETURNS %1$s LANGUAGE sql IMMUTABLE AS ''SELECT coalesce($1, $2)''', t);
    conv := CASE
      WHEN t IN ('citext', 'text') THEN format('$2::%s', t)
      WHEN t IN ('timestamp', 'date') THEN format('tsql_datetime($2, 0)::%s', t)
      WHEN t = 'boolean' THEN 'tsql_bit($2)'
      WHEN t IN ('bytea', 'uuid') THEN format('$2::%s', t)
      ELSE format('coalesce(nullif(btrim($2), ''''''''), ''''0'''')::%s', t) END;
    EXECUTE format('CREATE OR REPLACE FUNCTION isnull(%1$s, text) RETURNS %1$s LANGUAGE sql STABLE AS ''SELECT coalesce($1, %2$s)''', t, conv);
    IF t IN ('citext', 'text') THEN
      EXECUTE format('CREATE OR REPLACE FUNCTION isnull(%1$s, numeric) RETURNS %1$s LANGUAGE sql IMMUTABLE AS ''SELECT coalesce($1, $2::text::%1$s)''', t);
      EXECUTE format('CREATE OR REPLACE FUNCTION isnull(%1$s, timestamp) RETURNS %1$s LANGUAGE sql IMMUTABLE AS ''SELECT coalesce($1, tsql_fmt($2, 0)::%1$s)''', t);
    END IF;
    IF t IN ('timestamp', 'date') THEN
      EXECUTE format('CREATE OR REPLACE FUNCTION isnull(%1$s, numeric) RETURNS %1$s LANGUAGE sql IMMUTABLE AS ''SELECT coalesce($1, tsql_datetime($2, 0)::%1$s)''', t);
    END IF;
    IF t = 'boolean' THEN
      EXECUTE 'CREATE OR REPLACE FUNCTION isnull(boolean, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS ''SELECT coalesce($1, $2 <> 0)''';
    END IF;
  END LOOP;
END $d$;

-- + joins text; dates take + and - days; text compares with numbers and dates as SQL Server converts them.
CREATE OR REPLACE FUNCTION tsql_concat(text, text) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1 || $2';
CREATE OR REPLACE FUNCTION tsql_concat(citext, citext) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT ($1::text || $2::text)::citext';
CREATE OR REPLACE FUNCTION tsql_adddays(timestamp, numeric) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$SELECT $1 + $2 * interval '1 day'$f$;
CREATE OR REPLACE FUNCTION tsql_subdays(timestamp, numeric) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$SELECT $1 - $2 * interval '1 day'$f$;
DO $d$
DECLARE op text; t text;
BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
    CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = tsql_concat);
    CREATE OPERATOR + (LEFTARG = citext, RIGHTARG = citext, FUNCTION = tsql_concat);
    CREATE OPERATOR + (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = tsql_adddays);
    CREATE OPERATOR - (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = tsql_subdays);
    FOREACH op IN ARRAY ARRAY['=', '<>', '<', '>', '<=', '>='] LOOP
      t := CASE op WHEN '=' THEN 'eq' WHEN '<>' THEN 'ne' WHEN '<' THEN 'lt' WHEN '>' THEN 'gt' WHEN '<=' THEN 'le' ELSE 'ge' END;
      EXECUTE format('CREATE FUNCTION tsql_%s_tn(text, numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS ''SELECT CASE WHEN tsql_isnumeric($1) = 1 THEN btrim($1)::numeric %s $2 END''', t, op);
      EXECUTE format('CREATE FUNCTION tsql_%s_nt(numeric, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS ''SELECT CASE WHEN tsql_isnumeric($2) = 1 THEN $1 %s btrim($2)::numeric END''', t, op);
      EXECUTE format('CREATE FUNCTION tsql_%s_dt(timestamp, text) RETURNS boolean LANGUAGE sql STABLE AS ''SELECT $1 %s tsql_datetime($2, 0)''', t, op);
      EXECUTE format('CREATE FUNCTION tsql_%s_td(text, timestamp) RETURNS boolean LANGUAGE sql STABLE AS ''SELECT tsql_datetime($1, 0) %s $2''', t, op);
      EXECUTE format('CREATE OPERATOR %s (LEFTARG = text, RIGHTARG = numeric, FUNCTION = tsql_%s_tn)', op, t);
      EXECUTE format('CREATE OPERATOR %s (LEFTARG = numeric, RIGHTARG = text, FUNCTION = tsql_%s_nt)', op, t);
      EXECUTE format('CREATE OPERATOR %s (LEFTARG = timestamp, RIGHTARG = text, FUNCTION = tsql_%s_dt)', op, t);
      EXECUTE format('CREATE OPERATOR %s (LEFTARG = text, RIGHTARG = timestamp, FUNCTION = tsql_%s_td)', op, t);
    END LOOP;
  END IF;
END $d$;

-- Text written into numeric and date columns converts as SQL Server converts it.
CREATE OR REPLACE FUNCTION tsql_text_numeric(text) RETURNS numeric LANGUAGE sql IMMUTABLE AS $f$SELECT numeric_in(nullif(btrim($1), '')::cstring, 0, -1)$f$;
DO $d$
DECLARE src text; dst text;
BEGIN
  FOREACH src IN ARRAY ARRAY['text', 'citext', 'varchar'] LOOP
    FOREACH dst IN ARRAY ARRAY['numeric', 'timestamp'] LOOP
      IF NOT EXISTS (SELECT 1 FROM pg_cast WHERE castsource = src::regtype AND casttarget = dst::regtype) THEN
        EXECUTE format('CREATE CAST (%s AS %s) WITH FUNCTION %s AS ASSIGNMENT', src, dst,
          CASE dst WHEN 'numeric' THEN 'tsql_text_numeric(text)' WHEN 'timestamp' THEN CASE src WHEN 'citext' THEN 'tsql_datetime(citext)' ELSE 'tsql_datetime(text)' END END);
      END IF;
    END LOOP;
  END LOOP;
END $d$;

-- Text compares as SQL Server's default collation compares it: without regard to case (citext)
-- nor to trailing blanks. These operators, in schema tsql ahead of public on the stand-in's
-- search_path, stand before citext's own.
CREATE SCHEMA IF NOT EXISTS tsql;
DO $d$
DECLARE op text; t text; l text; r text;
BEGIN
  FOREACH op IN ARRAY ARRAY['=', '<>', '<', '>', '<=', '>='] LOOP
    t := CASE op WHEN '=' THEN 'eq' WHEN '<>' THEN 'ne' WHEN '<' THEN 'lt' WHEN '>' THEN 'gt' WHEN '<=' THEN 'le' ELSE 'ge' END;
    FOREACH l IN ARRAY ARRAY['citext', 'text'] LOOP
      FOREACH r IN ARRAY ARRAY['citext', 'text'] LOOP
        CONTINUE WHEN l = 'text' AND r = 'text';
        EXECUTE format('CREATE OR REPLACE FUNCTION tsql.ci_%s_%s_%s(%s, %s) RETURNS boolean LANGUAGE sql IMMUTABLE AS '
          '$f$SELECT lower(rtrim($1::text, '' '')) %s lower(rtrim($2::text, '' ''))$f$', t, l, r, l, r, op);
        IF NOT EXISTS (SELECT 1 FROM pg_operator o JOIN pg_namespace n ON n.oid = o.oprnamespace
                       WHERE n.nspname = 'tsql' AND o.oprname = op AND o.oprleft = l::regtype AND o.oprright = r::regtype) THEN
          EXECUTE format('CREATE OPERATOR tsql.%s (LEFTARG = %s, RIGHTARG = %s, FUNCTION = tsql.ci_%s_%s_%s)', op, l, r, t, l, r);
        END IF;
      END LOOP;
    END LOOP;
  END LOOP;
END $d$;

-- bit: 1/0 go into boolean columns and compare with them, as SQL Server's bit takes them.
UPDATE pg_cast SET castcontext = 'a' WHERE castsource = 'integer'::regtype AND casttarget = 'boolean'::regtype AND castcontext = 'e';
CREATE OR REPLACE FUNCTION tsql_bool_eq_int(boolean, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 = ($2 <> 0)';
CREATE OR REPLACE FUNCTION tsql_bool_ne_int(boolean, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 <> ($2 <> 0)';
CREATE OR REPLACE FUNCTION tsql_int_eq_bool(integer, boolean) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT ($1 <> 0) = $2';
CREATE OR REPLACE FUNCTION tsql_int_ne_bool(integer, boolean) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT ($1 <> 0) <> $2';
DO $d$
BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '=' AND oprleft = 'boolean'::regtype AND oprright = 'integer'::regtype) THEN
    CREATE OPERATOR = (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = tsql_bool_eq_int);
    CREATE OPERATOR <> (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = tsql_bool_ne_int);
    CREATE OPERATOR = (LEFTARG = integer, RIGHTARG = boolean, FUNCTION = tsql_int_eq_bool);
    CREATE OPERATOR <> (LEFTARG = integer, RIGHTARG = boolean, FUNCTION = tsql_int_ne_bool);
  END IF;
END $d$;
