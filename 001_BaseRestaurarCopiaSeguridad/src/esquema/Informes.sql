-- Informes.accdb, in the program's folder: its first row names this terminal, list2 the disk and
-- list1 the processor.
CREATE TABLE listadostemporal (list1 TEXT NOT NULL DEFAULT '', list2 TEXT NOT NULL DEFAULT '');
