-- Schema del database Utenti.mdb (SQLite dietro lo stand-in ADODB): nessun account all'inizio.
-- COLLATE NOCASE: i confronti di testo non distinguono maiuscole e minuscole, come in Jet.
CREATE TABLE accessi (Username TEXT COLLATE NOCASE, Psw TEXT COLLATE NOCASE, admin_guest TEXT COLLATE NOCASE);
CREATE TABLE Utente (Nominativo TEXT COLLATE NOCASE, Numero TEXT COLLATE NOCASE);
