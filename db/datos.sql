-- Sample data to try the program: pilot 1 is based at Madrid (LEMD); Bilbao (LEBB) has no free fleet.
INSERT INTO country_t (country_id, short_name, iso2) VALUES
  (1, 'España', 'ES'), (2, 'Portugal', 'PT'), (3, 'Francia', 'FR');

-- The password of both pilots is "secreto".
INSERT INTO user (id, nombre, apellidos, email, simbriefID, vatsimID, ivaoID, nivelUsuario, country_id, iso, password, situacion) VALUES
  (1, 'Ana', 'García', 'ana@example.com', 'anagarcia', '1500001', '600001', 2, 1, 'ES', 'df733656293a19c54f69093ba916f0a1a2a3c151fc95c13f3a794c2631eeb3a6', 'LEMD'),
  (2, 'João', 'Silva', 'joao@example.com', 'joaosilva', '1500002', '600002', 1, 2, 'PT', 'df733656293a19c54f69093ba916f0a1a2a3c151fc95c13f3a794c2631eeb3a6', 'LPPT');

INSERT INTO airports (ident, municipality, iata_code, latitude_deg, longitude_deg, iso_country) VALUES
  ('LEMD', 'Madrid', 'MAD', 40.471926, -3.56264, 'ES'),
  ('LEBL', 'Barcelona', 'BCN', 41.2971, 2.07846, 'ES'),
  ('LEVC', 'Valencia', 'VLC', 39.4893, -0.481625, 'ES'),
  ('LEPA', 'Palma De Mallorca', 'PMI', 39.551701, 2.73881, 'ES'),
  ('LEMG', 'Málaga', 'AGP', 36.6749, -4.49911, 'ES'),
  ('LEZL', 'Sevilla', 'SVQ', 37.417999, -5.89311, 'ES'),
  ('LEBB', 'Bilbao', 'BIO', 43.301102, -2.91061, 'ES'),
  ('LPPT', 'Lisbon', 'LIS', 38.7813, -9.13592, 'PT'),
  ('LFPG', 'Paris', 'CDG', 49.012798, 2.55, 'FR');

INSERT INTO aviones_op (id, tas, payload) VALUES (1, 450, 16600), (2, 453, 18000), (3, 275, 7000);

-- Category 1: turboprops; 2: narrow-bodies.
INSERT INTO flota (id, matricula, icao, aviones_op_id, aviones_cat_id, aeropuerto, propiedad, disponible_alquiler, reservado, hangar, selcal, fin, id_simbrief) VALUES
  (1, 'EC-GRA', 'A320', 1, 2, 'LEMD', 1, 0, 0, 0, 'AB-CD', '001', ''),
  (2, 'EC-GRB', 'A320', 1, 2, 'LEMD', 0, 1, 0, 0, 'AB-CE', '002', ''),
  (3, 'EC-GRC', 'B738', 2, 2, 'LEMD', 0, 1, 0, 0, 'AB-CF', '003', ''),
  (4, 'EC-GRD', 'AT76', 3, 1, 'LEMD', 0, 1, 0, 1, 'AB-DE', '004', ''),
  (5, 'EC-GRE', 'AT76', 3, 1, 'LEBL', 0, 1, 0, 0, 'AB-DF', '005', ''),
  (6, 'EC-GRF', 'A320', 1, 2, 'LEBL', 1, 0, 0, 0, 'AB-DG', '006', '');

INSERT INTO rutas_carrera (id, icao, n_vuelo, origen, CiudadDEP, IATAdep, destino, CiudadDES, IATAdes, alternativo, distancia, bandOr, bandDes) VALUES
  (1, 'A320', 'GRA0101', 'LEMD', 'Madrid', 'MAD', 'LEBL', 'Barcelona', 'BCN', 'LEVC', 261, 'ES', 'ES'),
  (2, 'A320', 'GRA0102', 'LEMD', 'Madrid', 'MAD', 'LPPT', 'Lisbon', 'LIS', 'LEMG', 278, 'ES', 'PT'),
  (3, 'B738', 'GRA0201', 'LEMD', 'Madrid', 'MAD', 'LEPA', 'Palma De Mallorca', 'PMI', 'LEVC', 297, 'ES', 'ES'),
  (4, 'A320', 'GRA0103', 'LEBL', 'Barcelona', 'BCN', 'LEMD', 'Madrid', 'MAD', 'LEZL', 261, 'ES', 'ES');

INSERT INTO tours_galrotia (id, nombre, aviones_cat_id) VALUES
  (1, 'Vuelta a la Península', 2), (2, 'Costa Portuguesa', 2);
INSERT INTO rutas_tours (id, toursID, n_vuelo, origen, destino, alternativo, distancia) VALUES
  (1, 1, 'GRT0001', 'LEMD', 'LEBL', 'LEVC', 261),
  (2, 1, 'GRT0002', 'LEBL', 'LEPA', 'LEVC', 112),
  (3, 1, 'GRT0003', 'LEPA', 'LEMG', 'LEZL', 353),
  (4, 2, 'GRT0101', 'LPPT', 'LEZL', 'LEMG', 212);
-- Pilot 1 has finished tour 2.
INSERT INTO tours_liq (toursID, userID) VALUES (2, 1);

INSERT INTO eventos (id, nombre) VALUES (1, 'Fly-in Palma'), (2, 'Navidad en Lisboa');

INSERT INTO pireps (id, userID, fecha, time, n_vuelo, aeronave, origen, destino, toursID, rutaTourID) VALUES
  (1, 1, '2026-11-02', 1793609400, 'GALROTIA01L', 'A320', 'LEBL', 'LEMD', 0, 0),
  (2, 1, '2026-11-20', 1795160400, 'GRT0001', 'A320', 'LEMD', 'LEBL', 1, 1),
  (3, 1, '2026-11-28', 1795852800, 'GRA0103', 'A320', 'LEBL', 'LEMD', 0, 0),
  (4, 2, '2026-11-28', 1795856400, 'GRT0101', 'B738', 'LPPT', 'LEZL', 2, 4);

INSERT INTO cuentas (userID, timereport, valor, concepto) VALUES
  (1, 1793520000, 5000, 'Saldo inicial'),
  (1, 1795852800, -26, 'Traslado de LEBL a LEMD - 261 Millas  -26');
