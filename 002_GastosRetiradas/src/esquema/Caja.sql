-- The till's database, whose connection the till program hands to frmGastos.Instance and
-- frmRetiradas.Instance; New() opens "<product>.accdb" in the program's folder with the same tables.
-- frmGastos: employees, as the queries in My Project\Resources.resx read them, and expenses.
CREATE TABLE empleados (codigo INTEGER PRIMARY KEY, nombre TEXT NOT NULL DEFAULT '', apellidos TEXT NOT NULL DEFAULT '',
    imagen TEXT, color INTEGER, clave TEXT, borrar BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE gastos (codigogasto INTEGER PRIMARY KEY, codempleado TEXT, conceptogasto TEXT, importegasto REAL,
    fecha TEXT, hora TEXT);
-- frmRetiradas: the language (idparamconf 281), keyboard, terminal names, users and withdrawals.
CREATE TABLE parametro_config (idparamconf INTEGER PRIMARY KEY, Defecto TEXT, Varchar_Param TEXT);
CREATE TABLE T_Conf_Panel_Piezas_H (Long_Num_Teclado INTEGER);
CREATE TABLE T_Conf_Objetos_Panel (IdPanel_Nombre_Objeto INTEGER, Nombre_Form_Caller TEXT, Directorio_Op_Menu TEXT);
CREATE TABLE Usuario (IDUsuario INTEGER PRIMARY KEY, Nom_Usuario TEXT NOT NULL DEFAULT '', Apel_Usuario TEXT NOT NULL DEFAULT '',
    Ruta_imagen TEXT, Boton TEXT, Color_asignado INTEGER, contrasena TEXT);
CREATE TABLE Gastos_Retiradas (IDUsuario TEXT, Importe REAL, Fecha TEXT, Hora TEXT, Terminal TEXT);
-- An amount written with the decimal comma ('30,5') is stored as the number 30.5, as Access does
-- under Spanish settings.
CREATE TRIGGER Importe_con_coma AFTER INSERT ON Gastos_Retiradas WHEN typeof(NEW.Importe) = 'text'
BEGIN UPDATE Gastos_Retiradas SET Importe = CAST(REPLACE(Importe, ',', '.') AS REAL) WHERE rowid = NEW.rowid; END;
-- The settings that UtilidadesNet reads, by terminal (disk and processor joined) and form.
CREATE TABLE Colores_Formulario (terminal TEXT, formulario TEXT, fondo INTEGER, letra INTEGER, foco INTEGER,
    caja INTEGER, zoom1 INTEGER, zoom2 INTEGER, zoom3 INTEGER, zoom4 INTEGER);
CREATE TABLE Dimensiones_Terminal (terminal TEXT, ancho INTEGER, alto INTEGER);
CREATE TABLE Traducciones (formulario TEXT, control TEXT, texto TEXT);
