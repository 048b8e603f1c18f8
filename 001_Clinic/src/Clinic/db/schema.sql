-- The web site's database (MariaDB): the eight tables of ClinicModel.edmx.
CREATE TABLE `user` (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  Username VARCHAR(50),
  Password VARCHAR(50),
  Email VARCHAR(100),
  Path VARCHAR(260)
);
CREATE TABLE doctor (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  Name VARCHAR(100),
  Age VARCHAR(10),
  Phone VARCHAR(100),
  Address VARCHAR(100),
  Specialty VARCHAR(100),
  Info TEXT,
  Pic VARCHAR(260)
);
CREATE TABLE patient (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  Name VARCHAR(100),
  Age VARCHAR(10),
  Phone VARCHAR(100),
  Address VARCHAR(100)
);
CREATE TABLE inbox (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  Name VARCHAR(100),
  Email VARCHAR(100),
  Message TEXT,
  date VARCHAR(50)
);
CREATE TABLE uinbox (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  uMessage TEXT,
  Userid INT,
  date VARCHAR(50),
  CONSTRAINT FK_Uinbox_User FOREIGN KEY (Userid) REFERENCES `user` (Id) ON DELETE CASCADE
);
CREATE TABLE appointment (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  Docid INT,
  Patid INT,
  DateTime VARCHAR(50),
  CONSTRAINT FK_Appointment_Doctor FOREIGN KEY (Docid) REFERENCES doctor (Id) ON DELETE SET NULL,
  CONSTRAINT FK_Appointment_Patient FOREIGN KEY (Patid) REFERENCES patient (Id) ON DELETE SET NULL
);
CREATE TABLE visit (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  Appid INT,
  VisitDiagnose TEXT,
  VisitTreatement TEXT,
  CONSTRAINT FK_Visit_Appointment FOREIGN KEY (Appid) REFERENCES appointment (Id) ON DELETE SET NULL
);
CREATE TABLE medicalhistory (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  VisitID INT,
  Patid INT,
  CONSTRAINT FK_MedicalHistory_Visit FOREIGN KEY (VisitID) REFERENCES visit (Id) ON DELETE SET NULL,
  CONSTRAINT FK_MedicalHistory_Patient FOREIGN KEY (Patid) REFERENCES patient (Id) ON DELETE SET NULL
);
