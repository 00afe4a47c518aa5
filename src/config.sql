-- config.ini next to the program: the companies listed at startup and the settings row.
CREATE TABLE company (name TEXT COLLATE NOCASE, path TEXT COLLATE NOCASE);
CREATE TABLE settings (allwaysopen TEXT COLLATE NOCASE, accountonly_register YESNO DEFAULT 0);
INSERT INTO settings (allwaysopen) VALUES ('');
