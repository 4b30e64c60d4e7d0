-- Network lock base (SE_connexion.accdb), used with /reseau+.
CREATE TABLE connexion (IdConnexion INTEGER PRIMARY KEY AUTOINCREMENT, idModule INT, idUtilModif INT, Heure DATETIME,
  idUtilisateur TEXT COLLATE NOCASE, TypeElement INT, NomMachine TEXT COLLATE NOCASE, idSociete INT);
