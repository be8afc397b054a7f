-- The login the program and the tests use (settings point at 127.0.0.1, user stat, password stat).
CREATE USER IF NOT EXISTS 'stat'@'%' IDENTIFIED BY 'stat';
CREATE USER IF NOT EXISTS 'stat'@'localhost' IDENTIFIED BY 'stat';
GRANT ALL ON *.* TO 'stat'@'%' WITH GRANT OPTION;
GRANT ALL ON *.* TO 'stat'@'localhost' WITH GRANT OPTION;
