-- The program's own database, "<product>.accdb" in the program's folder: the one it restores.
CREATE TABLE Relaciones_Fijas (indice TEXT PRIMARY KEY, DatoA TEXT);
CREATE TABLE empleados (codigo INTEGER PRIMARY KEY, nombre TEXT NOT NULL DEFAULT '', apellidos TEXT NOT NULL DEFAULT '',
    imagen TEXT, color INTEGER, clave TEXT, borrar BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE opciones (idioma TEXT);
-- The settings that UtilidadesNet reads, by terminal (disk and processor joined) and form.
CREATE TABLE Colores_Formulario (terminal TEXT, formulario TEXT, fondo INTEGER, letra INTEGER, foco INTEGER,
    caja INTEGER, zoom1 INTEGER, zoom2 INTEGER, zoom3 INTEGER, zoom4 INTEGER);
CREATE TABLE Dimensiones_Terminal (terminal TEXT, ancho INTEGER, alto INTEGER);
CREATE TABLE Traducciones (formulario TEXT, control TEXT, texto TEXT);
