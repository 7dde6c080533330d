-- Sample database for the stand-in host: the document journal and the lines of its documents.
CREATE TABLE _1SJOURN (IDDOC CHAR(9) PRIMARY KEY, IDDOCDEF TEXT, DOCNO TEXT, DOCDATE CHAR(10));
INSERT INTO _1SJOURN VALUES
  ('1', 'Счет', '00001', '2026-11-02'),
  ('2', 'Счет', '00002', '2026-11-09'),
  ('3', 'Накладная', '00001', '2026-11-10'),
  ('4', 'Накладная', '00002', '2026-11-20');
CREATE TABLE DocLines (IDDOC CHAR(9), LINENO INTEGER, ITEM TEXT, QTY NUMERIC, PRICE NUMERIC);
INSERT INTO DocLines VALUES
  ('1', 1, 'Стол', 2, 1500.5),
  ('1', 2, 'Стул', 8, 420),
  ('2', 1, 'Шкаф', 1, 7300),
  ('3', 1, 'Стол', 2, 1500.5),
  ('4', 1, 'Стул', 4, 420),
  ('4', 2, 'Полка', 3, 250.25);
