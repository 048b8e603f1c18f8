-- Rows a first start needs: the schema version, one branch with its settings, the user admin
-- (password admin) who may do everything, and the lookup lists the forms offer.
SET search_path = dbo, public;

INSERT INTO S_Version (Name_Version, ISCritical, Date_Update) VALUES ('1.2021.02.021', false, now());

INSERT INTO S_Branch (Name_Branch, Status, Date_Create, Date_Update, Code_User, Save_Setting)
  VALUES ('کلینیک مرکزی', 1, now(), now(), 1, 'seed');

INSERT INTO S_Setting_Branch (Code_Branch, TOP_COUNT, Status, Date_Create, Date_Update, Code_User, Save_Setting, SMS_Provider,
  IS_SMS_Reserve, IS_SMS_RND) VALUES (1, 100, 1, now(), now(), 1, 'seed', 0, false, false);

-- ID_S is S_User_Setting.Get_Hash("admin"): SHA1 of Pass & password, upper-case hex. En_C is the
-- access list (every permission digit 1-5 for every table type) encrypted with
-- Public_Main.PM_EncryptStr under the key User_Hash(False), Code_User & Pass.
INSERT INTO S_User_Setting (Code_User, GUID_User, User_Name, Name_User, Fame_User, Pass, ID_S, En_C, En_A, PLW, LVU, Level_U,
  Status, Code_User_Save, Code_Branch, Date_Update, Date_Create, Save_Setting)
  VALUES (1, '3F2504E0-4F89-41D3-9A0C-0305E82C3301', 'admin', 'مدیر', 'سیستم', '3F2504E0-4F89-41D3-9A0C-0305E82C3301',
  '511E90CD8DE122A5D901F87FE92975208099855D',
  'j38dwEvrHL/ez9/GPKNAfkdYN6Bn/TVs4ZeNxWWUFSD8pgPW7FtViXA8EncuC92rx71gkw/tR78WWS7axd1X6txnsTLd6HdJnx2UO6X+fWBRpZjnQ8kCuUJsSmYZ5Oz55OcWp2xmx7VVeCviVYfTLVtwwBpQ28ZIuCvWa1g0pUaWTs4T3hXhhu3TMa3Ew50UXRY8zrxHcV3GlLrAu01tFrvTa8gu8y0htdQpzUak3jTcuiNDuaPdfwmqWuPPWc4bIZUQYbekeGIkjlW5phSgNeZBrK3gSpNU/nBV5U4eJ/0J+Y5LETvVAxsIv4z4V0/ia3oymzhZ53AIBSvkK2kcfeWztOUP5Db6+j4NptBE2QjvFflCZ4ntGkvanIXhHJQSum2hw4xlmkuP1YGSuTOmCgEMIBkIWLAXnEtv2VXSZUImVFHhX6i2sG5rwLpkoa4ydoQhIMd8gkHdPHeBTTD+SX7PF75AFWzzVJnu33IKtE6lMfVsq+RzdItUiLsfj6LLjiBlz33Qc1Ns74nqZR2wKbk9XWrpMhf70iwu7X99FoNUyLvVWMqSqzskOKyEK0nJgGDsBr8amtV2vSsHTqm2ZfNbZ/qd+47FfENrA0mWQz74xOrXotWbwmu6S5eUi8kYf4kGY1wiIAn/dYHkLqO9lDMVpUQS9EXrWDLwMelAeLndxSI3k8f30vwaTYvkH9KVIBO1fJ27dgiraJefhGNmsDuBQryumZAvxyr03+73axaj+uDJ++K3Bi9KGiASNw8fWEJsXD2vYeQoRGoqfpVBT63x9pTV1jnzlIbrn8q/NqLi/YSkMpFRCJ3FiYPJFa6zqLrxoBlV4n7r467f5qIhovreEjiZaG/yGDXCcyXOuWxPVesgeZaW+K7rGaEymheG2r2Ctss8uO/5llHRdIkzROEsl2fkVX0HDV4z1yPmx08QIo9zv/Q16xeKPdGTDbrv81cVC0aPyFR7YrNQ/sY1hR6En+TOV2lOSW8wT/qyLQnkzgyKznx7rrf8QRjp9el6PZJ+pzKbtOjb4pF0INHx7h56rjfO7vujJqvodFrZtfVGjWzLDsXBnGFDMDMKduWbc27ma8A+/i3dowDQ074lyap43mv0v/R8kDhY2uU0DM3E9B3Xzu8p5q1NOv6ku3sw3hqeRHEd9NpkfYmNMjcp2v0UqIRchKfBeZGStUojHhAixy2OkkE/2O/kqGmdXE/kw4+UCiTCKdTARygMHwDduMp+jvsetxPvWU9HXPkXeFbNa/ICfJkYc4/1cqiCaOBc4Lv6E0m9c1MHjgOFYGjwj/zB4bzfgzLXPEqO4GDzM7j2REYlJQtgB3ojzJyfPlQgKmpD8k55hjGoIiGzSQJrlkNEIqyyV99n9FOUA47JSRw=',
  '', '', '', 1, 1, 1, 1, now(), now(), 'seed');

INSERT INTO SUB_Child (Code_SC, Noe_SC, Name_SC) VALUES
  (1, 100, 'مشاوره فردی'), (2, 100, 'مشاوره خانواده'), (3, 100, 'مشاوره کودک'),
  (1, 101, 'جلسه داخلی'), (2, 101, 'جلسه با مشاور'),
  (1, 102, 'مجرد'), (2, 102, 'متاهل'),
  (1, 103, 'دیپلم'), (2, 103, 'کارشناسی'), (3, 103, 'کارشناسی ارشد'), (4, 103, 'دکتری'),
  (1, 104, 'آزاد'), (2, 104, 'کارمند'), (3, 104, 'دانشجو');
