-- Datos\Datos.mdb, under the program's folder: row 0 names the terminal for frmRetiradas.New().
CREATE TABLE T_Conf_Remoto (IDRemoto INTEGER PRIMARY KEY, discoDatos TEXT NOT NULL DEFAULT '',
    ProcesadorDatos TEXT NOT NULL DEFAULT '');
