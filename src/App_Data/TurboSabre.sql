-- TurboSabre and Maestro_Seguridad: the tables that SelvoTor's SQL names, in plain types.
CREATE TABLE NIVEL_PRIMARIO (EMPRESA VARCHAR(100) NOT NULL, STATUS CHAR(1));
CREATE TABLE PERSONAS_AUTORIZADAS_NP (Empresa VARCHAR(100), Apellido VARCHAR(50), Nombre VARCHAR(50), Cargo VARCHAR(80), Email VARCHAR(100), Telefono VARCHAR(30), Celular VARCHAR(30));
CREATE TABLE NivelSecundario (Empresa VARCHAR(100), Apellido VARCHAR(50), Nombres VARCHAR(50), Identificacion VARCHAR(20), Trato VARCHAR(10), Tipo VARCHAR(30), TipoIdent VARCHAR(20), Telefono VARCHAR(30), TipoTlfno VARCHAR(20), Email VARCHAR(100), Direccion VARCHAR(200));
CREATE TABLE listado_hoteles (Nombre VARCHAR(100), ciudad VARCHAR(60), pais VARCHAR(60));
CREATE TABLE Ult_Asist_Tras (Tipo VARCHAR(20), Ultimo INT);
CREATE TABLE Facturacion (Empresa VARCHAR(100), Cod_Facturacion VARCHAR(20));
CREATE TABLE Control_Ficha_Hoteles (ID INT, Cedula VARCHAR(20));
CREATE TABLE Maestro_Usuarios (int_cedula INT, str_clave VARCHAR(50), str_registro VARCHAR(30), app_Hoteles BIT, bit_status BIT);
CREATE TABLE Solicitud_Hoteles (No_Solicitud VARCHAR(20), FechaSolicitud VARCHAR(30), Cliente VARCHAR(100), Hotel VARCHAR(100), Asesor_Asignado VARCHAR(50), RegistradoPor VARCHAR(50), Solicitante VARCHAR(100), EmailSolicitante VARCHAR(100), CargoSolicitante VARCHAR(80), CelularSolicitante VARCHAR(30), TelefonoSolicitante VARCHAR(70), strStatus VARCHAR(20), Observacion VARCHAR(500), Ciudad VARCHAR(60), Chek_In VARCHAR(30), Chek_Out VARCHAR(30), SolicitadoPor VARCHAR(50), No_Expediente VARCHAR(30), LLamadasLocales BIT, LlamadasInternacionales BIT, LlamadasNacionales BIT, Lavanderia BIT, Almuerzos BIT, Cenas BIT, BebidasAlcoholicas BIT, Minibar BIT, Traslados BIT, CargosAdicionales BIT);
-- Where SP_SolicitudHoteles_Insertar and SP_SolicitudHoteles_InsertarHuespedes keep what they are passed.
CREATE TABLE SolicitudHoteles (No_Solicitud VARCHAR(20), FechaSolicitud VARCHAR(30), Cliente VARCHAR(100), DK_Cliente VARCHAR(20), Asesor_Asignado VARCHAR(20), Solicitante VARCHAR(100), EmailSolicitante VARCHAR(100), CargoSolicitante VARCHAR(80), TelefonoSolicitante VARCHAR(70), Observacion VARCHAR(500), Ciudad VARCHAR(60), Chek_In VARCHAR(30), Chek_Out VARCHAR(30), No_Expediente VARCHAR(30), LLamadasLocales CHAR(1), LlamadasInternacionales CHAR(1), LlamadasNacionales CHAR(1), Lavanderia CHAR(1), Almuerzos CHAR(1), Cenas CHAR(1), BebidasAlcoholicas CHAR(1), Minibar CHAR(1), Traslados CHAR(1), CargosAdicionales CHAR(1), CountHuesped VARCHAR(5), Desayunos CHAR(1));
CREATE TABLE SolicitudHoteles_Huespedes (ID_SolicitudHoteles VARCHAR(20), No_Solicitud VARCHAR(20), Trato VARCHAR(10), Nombres VARCHAR(100), Tipo VARCHAR(30), Identificacion VARCHAR(20), Destino VARCHAR(60), Check_In VARCHAR(30), Check_Out VARCHAR(30), Hotel VARCHAR(100), TipoHabitacion VARCHAR(30), TipoViaje CHAR(1));

-- Sample rows (invented).
INSERT INTO NIVEL_PRIMARIO VALUES ('Andina Petroleo C.A.', 'A');
INSERT INTO NIVEL_PRIMARIO VALUES ('Inversiones Caribe S.A.', 'A');
INSERT INTO NIVEL_PRIMARIO VALUES ('Transportes Llanos C.A.', 'I');
INSERT INTO PERSONAS_AUTORIZADAS_NP VALUES ('Andina Petroleo C.A.', 'Gonzalez', 'Maria', 'Gerente de Viajes', 'mgonzalez@andinapetroleo.example', '0212-5550101', '0414-5550101');
INSERT INTO PERSONAS_AUTORIZADAS_NP VALUES ('Andina Petroleo C.A.', 'Ramirez', 'Jose', 'Asistente', 'jramirez@andinapetroleo.example', NULL, '0412-5550202');
INSERT INTO PERSONAS_AUTORIZADAS_NP VALUES ('Inversiones Caribe S.A.', 'Lopez', 'Mariana', 'Coordinadora', 'mlopez@caribe.example', '0261-5550303', '0416-5550303');
INSERT INTO NivelSecundario (Empresa, Apellido, Nombres, Identificacion, Trato, Tipo) VALUES ('Andina Petroleo C.A.', 'Perez', 'Ana', 'V-12345678', 'Sra.', 'Empleado');
INSERT INTO NivelSecundario (Empresa, Apellido, Nombres, Identificacion, Trato, Tipo) VALUES ('Andina Petroleo C.A.', 'Rojas', 'Luis', 'V-14567890', 'Sr.', 'Empleado');
INSERT INTO NivelSecundario (Empresa, Apellido, Nombres, Identificacion, Trato, Tipo) VALUES ('Inversiones Caribe S.A.', 'Mendoza', 'Pedro', 'V-9876543', 'Sr.', 'Gerente');
INSERT INTO listado_hoteles VALUES ('Hotel Avila', 'Caracas', 'venezuela');
INSERT INTO listado_hoteles VALUES ('Hotel Tamanaco', 'Caracas', 'venezuela');
INSERT INTO listado_hoteles VALUES ('Hotel Kristoff', 'Maracaibo', 'venezuela');
INSERT INTO listado_hoteles VALUES ('Hotel Tequendama', 'Bogota', 'colombia');
INSERT INTO listado_hoteles VALUES ('Hotel Prado', 'Madrid', 'espana');
INSERT INTO Ult_Asist_Tras VALUES ('Solicitud', 41);
INSERT INTO Facturacion VALUES ('Andina Petroleo C.A.', 'FAC-001');
INSERT INTO Control_Ficha_Hoteles VALUES (7, '12345678');
INSERT INTO Maestro_Usuarios VALUES (12345678, 'clave123', '2026-01-05 09:00:00', 1, 1);
