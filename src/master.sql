-- The schema of master.mdb, the empty database that the program copies to data.mdb on its first
-- start. The build makes master.mdb from this file with sqlite3. Text is compared without case, as
-- Access does. Date/Time fields (declared OLEDATE) hold Access's day numbers, days since
-- 30/12/1899; a trigger on each table that has them turns the day-first text that the program
-- writes ('16/12/2026', '16/12/2026 10:15:00' or '10:15:00') into such a number.
CREATE TABLE group_table (group_id INTEGER PRIMARY KEY AUTOINCREMENT, group_name TEXT COLLATE NOCASE);
CREATE TABLE contact_table (contact_id INTEGER PRIMARY KEY AUTOINCREMENT, contact_number TEXT COLLATE NOCASE, contact_name TEXT COLLATE NOCASE, group_id INTEGER);
CREATE TABLE outbox_table (sno INTEGER PRIMARY KEY AUTOINCREMENT, compose_date OLEDATE, contact_number TEXT COLLATE NOCASE, contact_name TEXT COLLATE NOCASE, subject TEXT COLLATE NOCASE, message TEXT COLLATE NOCASE, retry INTEGER);
CREATE TABLE sent_table (sno INTEGER PRIMARY KEY AUTOINCREMENT, sent_date OLEDATE, sent_time OLEDATE, contact_number TEXT COLLATE NOCASE, contact_name TEXT COLLATE NOCASE, subject TEXT COLLATE NOCASE, message TEXT COLLATE NOCASE, status INTEGER);
CREATE TABLE delete_table (sno INTEGER PRIMARY KEY AUTOINCREMENT, compose_date OLEDATE, contact_number TEXT COLLATE NOCASE, contact_name TEXT COLLATE NOCASE, subject TEXT COLLATE NOCASE, message TEXT COLLATE NOCASE, status INTEGER);
CREATE TABLE inbox_table (sno INTEGER PRIMARY KEY AUTOINCREMENT, message_date OLEDATE, contact_number TEXT COLLATE NOCASE, contact_name TEXT COLLATE NOCASE, message TEXT COLLATE NOCASE, message_time TEXT COLLATE NOCASE);
CREATE TABLE template_table (sno INTEGER PRIMARY KEY AUTOINCREMENT, message TEXT COLLATE NOCASE);
CREATE TABLE info_table (version INTEGER, sent_items INTEGER, unsent_items INTEGER, received_items INTEGER);

-- '16/12/2026 10:15:00' is read as 2026-12-16 10:15:00; 2415018.5 is the julianday of 30/12/1899.
CREATE TRIGGER outbox_dates AFTER INSERT ON outbox_table BEGIN
  UPDATE outbox_table SET compose_date = CASE WHEN typeof(new.compose_date) <> 'text' THEN new.compose_date
    WHEN new.compose_date LIKE '__/__/____%' THEN julianday(substr(new.compose_date, 7, 4) || '-' || substr(new.compose_date, 4, 2) || '-' || substr(new.compose_date, 1, 2) || substr(new.compose_date, 11)) - 2415018.5
    ELSE julianday('1899-12-30 ' || new.compose_date) - 2415018.5 END WHERE sno = new.sno;
END;
CREATE TRIGGER sent_dates AFTER INSERT ON sent_table BEGIN
  UPDATE sent_table SET sent_date = CASE WHEN typeof(new.sent_date) <> 'text' THEN new.sent_date
    WHEN new.sent_date LIKE '__/__/____%' THEN julianday(substr(new.sent_date, 7, 4) || '-' || substr(new.sent_date, 4, 2) || '-' || substr(new.sent_date, 1, 2) || substr(new.sent_date, 11)) - 2415018.5
    ELSE julianday('1899-12-30 ' || new.sent_date) - 2415018.5 END,
    sent_time = CASE WHEN typeof(new.sent_time) <> 'text' THEN new.sent_time
    WHEN new.sent_time LIKE '__/__/____%' THEN julianday(substr(new.sent_time, 7, 4) || '-' || substr(new.sent_time, 4, 2) || '-' || substr(new.sent_time, 1, 2) || substr(new.sent_time, 11)) - 2415018.5
    ELSE julianday('1899-12-30 ' || new.sent_time) - 2415018.5 END WHERE sno = new.sno;
END;
CREATE TRIGGER delete_dates AFTER INSERT ON delete_table BEGIN
  UPDATE delete_table SET compose_date = CASE WHEN typeof(new.compose_date) <> 'text' THEN new.compose_date
    WHEN new.compose_date LIKE '__/__/____%' THEN julianday(substr(new.compose_date, 7, 4) || '-' || substr(new.compose_date, 4, 2) || '-' || substr(new.compose_date, 1, 2) || substr(new.compose_date, 11)) - 2415018.5
    ELSE julianday('1899-12-30 ' || new.compose_date) - 2415018.5 END WHERE sno = new.sno;
END;
CREATE TRIGGER inbox_dates AFTER INSERT ON inbox_table BEGIN
  UPDATE inbox_table SET message_date = CASE WHEN typeof(new.message_date) <> 'text' THEN new.message_date
    WHEN new.message_date LIKE '__/__/____%' THEN julianday(substr(new.message_date, 7, 4) || '-' || substr(new.message_date, 4, 2) || '-' || substr(new.message_date, 1, 2) || substr(new.message_date, 11)) - 2415018.5
    ELSE julianday('1899-12-30 ' || new.message_date) - 2415018.5 END WHERE sno = new.sno;
END;
