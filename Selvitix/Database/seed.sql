-- Selvitix: the rows a new company's database needs to start, loaded after selvitix.sql.
-- fijos: the company's parameters at database version 241, holddbname empty (no migration pending);
-- hmonsim, the name the screens give the warranty field (Configuración's Garantía).
INSERT INTO fijos (hdecov, hdbmysqlversion, holddbname, hempresaf, hregistro, hdireccion, htelefono, hcountry, hback2,
  hfmone1, hndect, hiva1, hiva2, hiva3, hiva4, hmonsim)
VALUES (10, 241, '', 'EMPRESA DEMO C.A.', 'J000000000', 'CARACAS', '0212-0000000', 'Venezuela', 862,
  'Bs', 2, 16, 8, 31, 9, 'Garantía');
-- otrmoney: the other currencies and their exchange rates.
INSERT INTO otrmoney (vdecov, vnomb1, vcambioa1, vcambiob1) VALUES (10, 'USD', 1, 1);
-- dailydat: the business day, open.
INSERT INTO dailydat (ddecovi, dfecha1, destadodia, dotros) VALUES (10, CURDATE(), 0, '');
-- correlos: the one row of document counters.
INSERT INTO correlos (corre1) VALUES (0);
-- fondocajachica, fondocajachican: the petty cash funds.
INSERT INTO fondocajachica (vdecovi) VALUES (10);
INSERT INTO fondocajachican (vdecovi) VALUES (10);
-- usuarios: the first user, full access (role 25), password 0000 stored as the code stores it.
INSERT INTO usuarios (user, password, permisos, logsg, logsr) VALUES ('admin', SHA2('0000', 256), REPEAT('1', 200), 25, 25);
-- preten: the one row of withholding periods (IVA, ISLR, municipal), last month's, finished.
INSERT INTO preten (destadodia, fecha1, fecha2, isrlestadodia, isrlfecha1, isrlfecha2, imcplestadodia, imcplfecha1, imcplfecha2)
VALUES (0, DATE_FORMAT(CURDATE() - INTERVAL 1 MONTH, '%Y-%m-01'), LAST_DAY(CURDATE() - INTERVAL 1 MONTH),
  0, DATE_FORMAT(CURDATE() - INTERVAL 1 MONTH, '%Y-%m-01'), LAST_DAY(CURDATE() - INTERVAL 1 MONTH),
  0, DATE_FORMAT(CURDATE() - INTERVAL 1 MONTH, '%Y-%m-01'), LAST_DAY(CURDATE() - INTERVAL 1 MONTH));
