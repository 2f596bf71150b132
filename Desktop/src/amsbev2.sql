-- Schema and first-run rows of amsbev2.db. Run once on an empty database.
-- Column order matters: UpgradeDb copies tables with INSERT ... SELECT *.

CREATE TABLE appsettings(property TEXT PRIMARY KEY, value TEXT);
CREATE TABLE proxies(server TEXT, port INTEGER, protocol TEXT, auth TEXT, user TEXT, passwd TEXT);
CREATE TABLE smtps(server TEXT, port INTEGER, protocol TEXT, auth TEXT, user TEXT, passwd TEXT, dname TEXT, email TEXT,
  receiptname TEXT, receiptemail TEXT, sendername TEXT, senderemail TEXT, replyname TEXT, replyemail TEXT);
CREATE TABLE signs(name TEXT, type TEXT, content TEXT);
CREATE TABLE macros(name TEXT PRIMARY KEY, text TEXT, category TEXT, preset TEXT);
CREATE TABLE contacts(fullname TEXT, email TEXT, birthday TEXT, fname TEXT, mname TEXT, lname TEXT, nickname TEXT,
  title TEXT, gender INTEGER, category INTEGER, template TEXT, cc TEXT, bcc TEXT);
CREATE TABLE templates(name TEXT, subject TEXT, attachs TEXT, type TEXT, priority TEXT, receipt TEXT, content TEXT);
CREATE TABLE enterstruc(id TEXT PRIMARY KEY, name TEXT, parent TEXT);
CREATE TABLE emps(fullname TEXT, email TEXT, birthday TEXT, fname TEXT, mname TEXT, lname TEXT, nickname TEXT,
  title TEXT, gender INTEGER, dept TEXT, template TEXT, cc TEXT, bcc TEXT);
CREATE TABLE festivals(name TEXT, fixeddate TEXT, variabledate TEXT, template TEXT, rectype TEXT, contacts TEXT,
  employees TEXT, age TEXT, gender INTEGER, category TEXT);
CREATE TABLE queuelog(sn INTEGER PRIMARY KEY, senttime TEXT, account TEXT, template TEXT, typedate TEXT, state TEXT,
  reason TEXT, times INTEGER, cto TEXT, ccc TEXT, cbcc TEXT, cobo TEXT, eto TEXT, ecc TEXT, ebcc TEXT, eobo TEXT);

-- The defaults of InitSettings, and the two default templates.
INSERT INTO appsettings(property, value) VALUES
  ('USE_PROXY', 'N'),
  ('ADD_SIGN', 'Y'),
  ('START_POS', 'N'),
  ('DEFAULT_FONT', 'Verdana'),
  ('DEFAULT_SIZE', '10'),
  ('MAIL_TYPE', 'P'),
  ('SEND_FEST', 'N'),
  ('OBO_INTERVAL', '0'),
  ('FESTIVAL_SENDING_METHOD', 'B'),
  ('REC_QTY', '96'),
  ('DATE_FORMAT', 'MMMM dd'),
  ('MALE_TITLE', '_mr_'),
  ('FEMALE_TITLE', '_ms_'),
  ('CC_ME', 'N'),
  ('SEND_TIME', '00:00'),
  ('AHEAD_DAYS', '0'),
  ('WEEKEND2FRIDAY', 'Y'),
  ('TRY_TIMES', '0'),
  ('TRY_INTERVAL', '60'),
  ('DEFAULT_BIRTHDAY_TEMP', 'BUILDIN_BIRTHDAY_TEMP'),
  ('DEFAULT_FEST_TEMP', 'BUILDIN_FEST_TEMP');

-- Plain text (type P), normal priority, no read receipt. The macros are the fixed
-- names that MacrosReplace fills in whatever the interface language is.
INSERT INTO templates(name, subject, attachs, type, priority, receipt, content) VALUES
  ('BUILDIN_BIRTHDAY_TEMP', 'Happy birthday, {Full name of recipient}!', '', 'P', 'N', 'N',
   'Dear {Full name of recipient},' || char(13, 10) || char(13, 10) ||
   'Happy birthday! I wish you a wonderful day and a great year ahead.' || char(13, 10) || char(13, 10) ||
   'Best wishes,' || char(13, 10) || '{My first name}'),
  ('BUILDIN_FEST_TEMP', 'Happy {Festival name}!', '', 'P', 'N', 'N',
   'Hello,' || char(13, 10) || char(13, 10) ||
   'Warm wishes to you and your family for {Festival name}.' || char(13, 10) || char(13, 10) ||
   'Best wishes,' || char(13, 10) || '{My first name}');

-- category: R recipient, F festival, S send date and time, M mine, O other.
-- preset Y: built in, filled by the program. preset N: text set by the user (or UpdateMacros).
INSERT INTO macros(name, text, category, preset) VALUES
  ('_first_', '_jack_', 'R', 'Y'),
  ('_last_', '_smith_', 'R', 'Y'),
  ('_full_', '_js_', 'R', 'Y'),
  ('_nick_', '_jacket_', 'R', 'Y'),
  ('_title_', '_manager_', 'R', 'Y'),
  ('_birth_', '', 'R', 'Y'),
  ('_age_', '29', 'R', 'Y'),
  ('_email_', 'jack@example.com', 'R', 'Y'),
  ('_mftitle_', '', 'R', 'Y'),
  ('_fest_name_', '_sd_', 'F', 'Y'),
  ('_fest_date_', '', 'F', 'Y'),
  ('_long_', '', 'S', 'Y'),
  ('_short_', '', 'S', 'Y'),
  ('_longt_', '', 'S', 'Y'),
  ('_shortt_', '', 'S', 'Y'),
  ('_longdt_', '', 'S', 'Y'),
  ('_shortdt_', '', 'S', 'Y'),
  ('_my_first_', '', 'M', 'N'),
  ('_my_last_', '', 'M', 'N'),
  ('_my_full_', '', 'M', 'N'),
  ('_my_nick_', '', 'M', 'N'),
  ('_my_title_', '', 'M', 'N'),
  ('_my_email_', '', 'M', 'N'),
  ('_web_', '', 'O', 'N'),
  ('_comp_', '', 'O', 'N'),
  ('_tel_', '', 'O', 'N'),
  ('_mobile_', '', 'O', 'N'),
  ('_fax_', '', 'O', 'N'),
  ('_bank_', '', 'O', 'N');

INSERT INTO enterstruc(id, name, parent) VALUES ('0', '_my_com_', '');

-- fixeddate 'MM-dd'; variabledate is TDateTime.GetWeekdayOrdinal's "MM-N-W"
-- (N = which weekday of the month, W = weekday, 1 = Sunday ... 7 = Saturday).
-- All contacts and employees, any age and gender, every category.
INSERT INTO festivals(name, fixeddate, variabledate, template, rectype, contacts, employees, age, gender, category) VALUES
  ('_new_year_', '01-01', '', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A'),
  ('_qr_', '02-14', '', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A'),
  ('_fn_', '03-08', '', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A'),
  ('_yr_', '04-01', '', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A'),
  ('_ld_', '05-01', '', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A'),
  ('_ws_', '10-31', '', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A'),
  ('_sd_', '12-25', '', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A'),
  ('_mq_', '', '05-2-1', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A'),
  ('_fq_', '', '06-3-1', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A'),
  ('_ge_', '', '11-4-5', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A'),
  ('_cge_', '', '10-2-2', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A');
