-- The calibration rows that App2.MainForm reads and writes (the calibration page, and ce.ValueReader.ReadShiZhong).
CREATE TABLE calibrator (id BIGINT AUTO_INCREMENT PRIMARY KEY, label VARCHAR(50), title VARCHAR(50), scale DOUBLE, ratio DOUBLE, weight DOUBLE);
