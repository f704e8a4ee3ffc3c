CREATE DATABASE IF NOT EXISTS travel;
CREATE TABLE IF NOT EXISTS travel.BookingClients (BookingClientID int AUTO_INCREMENT PRIMARY KEY, ClientMail varchar(100));
CREATE USER IF NOT EXISTS site@localhost IDENTIFIED BY 'site';
GRANT SELECT, INSERT, UPDATE ON travel.* TO site@localhost;
