-- The sample website's MySQL database and user, for the stand-in MariaDB server. Safe to load again.
CREATE DATABASE IF NOT EXISTS sample_site;
CREATE USER IF NOT EXISTS 'sample_user'@'localhost' IDENTIFIED BY 'sample_pass';
GRANT ALL PRIVILEGES ON sample_site.* TO 'sample_user'@'localhost';
USE sample_site;
CREATE TABLE IF NOT EXISTS pages (id INT PRIMARY KEY, title VARCHAR(100), body TEXT);
INSERT IGNORE INTO pages VALUES (1, 'Home', 'Welcome to the sample site.'), (2, 'About', 'A small site to back up.');
