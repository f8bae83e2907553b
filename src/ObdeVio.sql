-- Base de datos de ObdeVio (SQLite). Fechas como DATETIME, montos como DOUBLE.
CREATE TABLE empresa (Id INTEGER PRIMARY KEY, Codigo INTEGER, nombre_comercial TEXT, nombre TEXT, cedula TEXT,
  tipo_cedula TEXT, direccion1 TEXT, direccion2 TEXT, telefono TEXT, celular TEXT, correo_electronico TEXT,
  codigo_barrio TEXT, codigo_distrito TEXT, codigo_canton TEXT, codigo_provincia TEXT, codigo_pais TEXT,
  casa_matriz TEXT, terminal TEXT, codigo_actividad TEXT);
CREATE TABLE socios (Idsoc INTEGER PRIMARY KEY AUTOINCREMENT, nombre TEXT);
CREATE TABLE membrecias (Idmen INTEGER PRIMARY KEY, nombre TEXT, precio DOUBLE);
CREATE TABLE membrecia_socio (Id_mem INTEGER PRIMARY KEY AUTOINCREMENT, idsocio INTEGER, id_membrecia INTEGER,
  fecha_inicio DATETIME, fecha_final DATETIME, precio DOUBLE, abono DOUBLE, saldo DOUBLE, estado TEXT);
CREATE TABLE evaluacionV2 (id INTEGER PRIMARY KEY AUTOINCREMENT, idsocio INTEGER, fecha_nacimiento DATETIME, edad INTEGER,
  estatura DOUBLE, peso DOUBLE, imc DOUBLE, tmb DOUBLE, p_musculo DOUBLE, p_agua DOUBLE, p_graza DOUBLE, p_graza_v DOUBLE,
  fecha_ingreso DATETIME, fecha_egreso DATETIME, sexo TEXT, espalda DOUBLE, pecho DOUBLE, cuello DOUBLE,
  brazo_derecho DOUBLE, brazo_izquierdo DOUBLE, ant_derecho DOUBLE, ant_izquirdo DOUBLE, cintura_alta DOUBLE,
  cintura_media DOUBLE, cintura_baja DOUBLE, pierna_derecha DOUBLE, pierna_izquierda DOUBLE, pant_derecha DOUBLE,
  pant_izquierda DOUBLE, hombro DOUBLE, antecedentes TEXT, recomendaciones TEXT);
CREATE TABLE activos (Id INTEGER PRIMARY KEY AUTOINCREMENT, nombre TEXT, valor DOUBLE);
CREATE TABLE empleados (Id INTEGER PRIMARY KEY AUTOINCREMENT, nombre TEXT);
CREATE TABLE usuarios (Iduser INTEGER PRIMARY KEY AUTOINCREMENT, nombre TEXT);
CREATE TABLE limpieza (Id INTEGER PRIMARY KEY AUTOINCREMENT, Fecha DATETIME, superficie TEXT, desinfectante TEXT,
  cantidad TEXT, concentracion TEXT, responsable INTEGER, supervisa INTEGER, observaciones TEXT, firma TEXT);
CREATE TABLE protocolo_mantenimiento (Id INTEGER PRIMARY KEY AUTOINCREMENT, semana TEXT, Fecha DATETIME, lunes TEXT,
  martes TEXT, miercoles TEXT, jueves TEXT, viernes TEXT, sabado TEXT, domingo TEXT);

INSERT INTO membrecias (Idmen, nombre, precio) VALUES (1, 'un Dia', 0), (2, 'Semana', 0), (3, 'Quincenal', 0),
  (4, 'Mensual', 0), (5, 'Anual', 0), (6, 'Vitalicio', 0), (7, 'Dueño', 0);
