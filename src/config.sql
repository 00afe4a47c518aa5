-- config.ini next to the program: the companies listed at startup and the settings row.
-- path compares as Jet's = does, without trailing spaces (Company Info matches it as '<file> ').
CREATE TABLE company (name TEXT COLLATE NOCASE, path TEXT COLLATE RTRIM);
CREATE TABLE settings (allwaysopen TEXT COLLATE NOCASE, accountonly_register YESNO DEFAULT 0);
INSERT INTO settings (allwaysopen) VALUES ('');
