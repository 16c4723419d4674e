-- The program's database: wrcdb.mdb is made from this file when it is not there yet.
CREATE TABLE jazyk (ID INTEGER PRIMARY KEY, jazyk TEXT NOT NULL);
INSERT INTO jazyk VALUES (1, 'cs');

CREATE TABLE preferences (ID INTEGER PRIMARY KEY, active TEXT NOT NULL, firstRun YESNO NOT NULL, folder TEXT NOT NULL);
INSERT INTO preferences VALUES (1, '', true, '');

CREATE TABLE realms (realmName TEXT NOT NULL, server TEXT NOT NULL, realmList TEXT NOT NULL, race TEXT NOT NULL, class TEXT NOT NULL, nickname TEXT NOT NULL, password TEXT NOT NULL);
