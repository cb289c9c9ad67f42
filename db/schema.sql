-- SydeRia's database: every table and column that the program's SQL names.
DROP TABLE IF EXISTS reserva, cuentas, pireps, tours_liq, rutas_tours, tours_galrotia, rutas_carrera, eventos, flota, aviones_op, airports, user, country_t;

CREATE TABLE country_t (
  country_id INT PRIMARY KEY,
  short_name VARCHAR(80) NOT NULL,
  iso2 CHAR(2) NOT NULL
);

-- A new pilot starts at the airline's base.
CREATE TABLE user (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(80) NOT NULL,
  apellidos VARCHAR(120) NOT NULL,
  email VARCHAR(160) NOT NULL,
  simbriefID VARCHAR(80) NOT NULL DEFAULT '',
  vatsimID VARCHAR(20) NOT NULL DEFAULT '',
  ivaoID VARCHAR(20) NOT NULL DEFAULT '',
  nivelUsuario INT NOT NULL DEFAULT 1,
  country_id INT,
  iso CHAR(2),
  password CHAR(64) NOT NULL,
  situacion VARCHAR(8) NOT NULL DEFAULT 'LEMD'
);

-- OurAirports' columns.
CREATE TABLE airports (
  ident VARCHAR(8) PRIMARY KEY,
  municipality VARCHAR(80),
  iata_code VARCHAR(3),
  latitude_deg DOUBLE NOT NULL,
  longitude_deg DOUBLE NOT NULL,
  iso_country CHAR(2) NOT NULL
);

-- Aircraft types: cruise speed (kt) and payload (kg).
CREATE TABLE aviones_op (
  id INT PRIMARY KEY,
  tas INT NOT NULL,
  payload INT NOT NULL
);

-- The fleet: propiedad is the owning pilot's id, 0 for the airline's own aircraft.
CREATE TABLE flota (
  id INT AUTO_INCREMENT PRIMARY KEY,
  matricula VARCHAR(12) NOT NULL,
  icao VARCHAR(8) NOT NULL,
  aviones_op_id INT NOT NULL,
  aviones_cat_id INT NOT NULL,
  aeropuerto VARCHAR(8) NOT NULL,
  propiedad INT NOT NULL DEFAULT 0,
  disponible_alquiler TINYINT NOT NULL DEFAULT 0,
  reservado TINYINT NOT NULL DEFAULT 0,
  hangar TINYINT NOT NULL DEFAULT 0,
  selcal VARCHAR(8) NOT NULL DEFAULT '',
  fin VARCHAR(8) NOT NULL DEFAULT '',
  id_simbrief VARCHAR(40) NOT NULL DEFAULT ''
);

CREATE TABLE rutas_carrera (
  id INT AUTO_INCREMENT PRIMARY KEY,
  icao VARCHAR(8) NOT NULL,
  n_vuelo VARCHAR(16) NOT NULL,
  origen VARCHAR(8) NOT NULL,
  CiudadDEP VARCHAR(80),
  IATAdep VARCHAR(3),
  destino VARCHAR(8) NOT NULL,
  CiudadDES VARCHAR(80),
  IATAdes VARCHAR(3),
  alternativo VARCHAR(8),
  distancia INT,
  bandOr CHAR(2),
  bandDes CHAR(2)
);

CREATE TABLE tours_galrotia (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(120) NOT NULL,
  aviones_cat_id INT NOT NULL
);

CREATE TABLE rutas_tours (
  id INT AUTO_INCREMENT PRIMARY KEY,
  toursID INT NOT NULL,
  n_vuelo VARCHAR(16) NOT NULL,
  origen VARCHAR(8) NOT NULL,
  destino VARCHAR(8) NOT NULL,
  alternativo VARCHAR(8),
  distancia INT
);

-- A pilot's finished tours.
CREATE TABLE tours_liq (
  toursID INT NOT NULL,
  userID INT NOT NULL
);

CREATE TABLE eventos (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(120) NOT NULL
);

-- Flown flights; time is Unix seconds.
CREATE TABLE pireps (
  id INT AUTO_INCREMENT PRIMARY KEY,
  userID INT NOT NULL,
  fecha DATE NOT NULL,
  time INT NOT NULL,
  n_vuelo VARCHAR(16) NOT NULL,
  aeronave VARCHAR(8) NOT NULL,
  origen VARCHAR(8) NOT NULL,
  destino VARCHAR(8) NOT NULL,
  toursID INT NOT NULL DEFAULT 0,
  rutaTourID INT NOT NULL DEFAULT 0
);

-- The pilot's account; timereport is Unix seconds.
CREATE TABLE cuentas (
  id INT AUTO_INCREMENT PRIMARY KEY,
  userID INT NOT NULL,
  timereport INT NOT NULL,
  valor DECIMAL(12,2) NOT NULL,
  concepto VARCHAR(255) NOT NULL
);

-- The pilot's booking; pdf links the flight plan when the planning page made it.
CREATE TABLE reserva (
  id INT AUTO_INCREMENT PRIMARY KEY,
  userID INT NOT NULL,
  flotaID INT NOT NULL,
  aeronave VARCHAR(8) NOT NULL,
  matricula VARCHAR(12) NOT NULL,
  n_vuelo VARCHAR(16) NOT NULL,
  origen VARCHAR(8) NOT NULL,
  destino VARCHAR(8) NOT NULL,
  alternativo VARCHAR(8),
  ruta TEXT,
  altitud INT,
  combustible INT,
  ci INT,
  bandOr CHAR(2),
  banDes CHAR(2),
  tipo VARCHAR(16) NOT NULL,
  toursID INT,
  rutaTourID INT,
  rutas_carreraID INT,
  eventosID INT,
  pdf VARCHAR(255) NOT NULL DEFAULT ''
);
