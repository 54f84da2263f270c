-- RFGAST.ACCDB, in the program's folder: its first row names the terminal for frmGastos.New().
CREATE TABLE Equipos (Disco TEXT NOT NULL DEFAULT '', Procesador TEXT NOT NULL DEFAULT '');
