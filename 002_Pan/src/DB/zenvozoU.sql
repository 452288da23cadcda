-- PAN 8 user archive template (ZenvozoIO.connUte, DB/zenvozoU.db): same units as zenvozo.sql; RGBalpha alpha = solar absorptance, alpha1 > 0 = reflective pigment
CREATE TABLE materiali (ID INTEGER NOT NULL, nr INTEGER NOT NULL DEFAULT 0, azienda TEXT NOT NULL DEFAULT '', cat TEXT, descr TEXT,
  spess REAL DEFAULT 0, rho REAL DEFAULT 0, lambda REAL DEFAULT 0, c REAL DEFAULT 0, mu REAL DEFAULT 0,
  rigDin REAL DEFAULT 0, epsEst REAL DEFAULT 0.9, epsInt REAL DEFAULT 0.9, bDina INTEGER DEFAULT 0);
INSERT INTO materiali (ID,nr,azienda,cat,descr,spess,rho,lambda,c,mu) VALUES
(1,0,'UTE','ISO','Pannello in fibra di canapa',0.1,40,0.04,1700,2),
(2,0,'UTE','PCM','Pannello in argilla con PCM (fusione 25 °C)',0.02,1300,0.4,1000,8);
CREATE TABLE cp (IDcurva INTEGER DEFAULT 0, T DOUBLE DEFAULT 0, Cp DOUBLE DEFAULT 0, CpDec DOUBLE DEFAULT 0);
INSERT INTO cp (IDcurva,T,Cp,CpDec) VALUES
(2,10,1,1),
(2,15,1,1),
(2,16,1,1),
(2,17,1,1),
(2,18,1,1),
(2,19,1,1),
(2,20,1,1.5),
(2,21,1,3),
(2,22,1.5,7),
(2,23,3,10),
(2,24,7,6),
(2,25,10,2),
(2,26,6,1.2),
(2,27,2,1),
(2,28,1.2,1),
(2,29,1,1),
(2,30,1,1),
(2,35,1,1);
CREATE TABLE RGBalpha (ID INTEGER NOT NULL, azienda TEXT NOT NULL DEFAULT '', codice TEXT DEFAULT '', nome TEXT DEFAULT '',
  R INTEGER NOT NULL DEFAULT 0, G INTEGER NOT NULL DEFAULT 0, B INTEGER NOT NULL DEFAULT 0,
  alpha REAL NOT NULL DEFAULT 0.6, alpha1 REAL NOT NULL DEFAULT 0, alpha2 REAL NOT NULL DEFAULT 0);
INSERT INTO RGBalpha (ID,azienda,codice,nome,R,G,B,alpha,alpha1,alpha2) VALUES
(1,'','RAL 9010','Bianco puro',241,236,225,0.25,0,0),
(2,'','RAL 1015','Avorio chiaro',230,214,181,0.35,0,0),
(3,'','RAL 1002','Giallo sabbia',215,183,110,0.5,0,0),
(4,'','RAL 7035','Grigio luce',203,208,204,0.45,0,0),
(5,'','RAL 1024','Giallo ocra',174,140,76,0.65,0,0),
(6,'','RAL 8023','Marrone arancio (terracotta)',166,94,46,0.75,0,0),
(7,'','RAL 3009','Rosso ossido',100,36,36,0.85,0,0),
(8,'','RAL 6021','Verde pallido',137,172,118,0.6,0,0),
(9,'','RAL 7016','Grigio antracite',56,62,66,0.9,0,0),
(10,'','RAL 7016','Grigio antracite',56,62,66,0.6,0.6,0),
(11,'','RAL 9005','Nero intenso',10,10,13,0.95,0,0);
CREATE TABLE categorie (cat TEXT PRIMARY KEY, descr TEXT NOT NULL);
INSERT INTO categorie (cat,descr) VALUES
('INT','Intonaci e rasanti'),
('MUR','Murature e blocchi'),
('PIE','Pietre naturali'),
('CLS','Calcestruzzi e massetti'),
('SOL','Solai'),
('ISO','Isolanti'),
('LEG','Legno e pannelli a base di legno'),
('RIV','Rivestimenti e lastre'),
('INA','Intercapedini d''aria non ventilate'),
('LZR','Intercapedini d''aria ventilate'),
('MEM','Membrane, barriere e teli'),
('PCM','Materiali a cambiamento di fase');
CREATE TABLE pareti (ID INTEGER NOT NULL DEFAULT 0, IDpar INTEGER NOT NULL, descr TEXT NOT NULL DEFAULT '', orient INTEGER NOT NULL DEFAULT 1,
  U REAL NOT NULL DEFAULT 0, spess REAL NOT NULL DEFAULT 0, massaSup REAL NOT NULL DEFAULT 0,
  bCondInt INTEGER NOT NULL DEFAULT 2, nota TEXT DEFAULT '', bIso INTEGER NOT NULL DEFAULT 0,
  area REAL DEFAULT 0, rsi REAL DEFAULT 0.13, rse REAL DEFAULT 0.04, indBagnato INTEGER DEFAULT 0, bSelGrafMese INTEGER DEFAULT 0,
  bGrafMese TEXT DEFAULT '000000000000', bRel INTEGER DEFAULT 1,
  seAlpha REAL DEFAULT 0.6, seEps REAL DEFAULT 0.9, seBirr INTEGER DEFAULT 1, seBpig INTEGER DEFAULT 0,
  seR INTEGER DEFAULT 0, seG INTEGER DEFAULT 0, seB INTEGER DEFAULT 0, seAzienda TEXT DEFAULT '', seNome TEXT DEFAULT '');
INSERT INTO pareti (ID,IDpar,descr,orient,U,spess,massaSup,rsi,rse,seAlpha) VALUES
(0,1,'Parete in laterizio alveolato (30 cm) con cappotto in EPS grigio (12 cm)',1,0.184,0.443,242,0.13,0.04,0.6);
CREATE TABLE paretiMat (IDpar INTEGER NOT NULL, nr INTEGER NOT NULL, cat TEXT, descr TEXT,
  spess REAL NOT NULL DEFAULT 0, rho REAL NOT NULL DEFAULT 0, lambda REAL NOT NULL DEFAULT 0,
  ID INTEGER DEFAULT 0, azienda TEXT DEFAULT '', c REAL DEFAULT 0, mu REAL DEFAULT 1, res REAL DEFAULT 0,
  epsEst REAL DEFAULT 0.9, epsInt REAL DEFAULT 0.9, rigDin REAL DEFAULT 0, vent INTEGER DEFAULT 0, areaVent REAL DEFAULT 0, bUte INTEGER DEFAULT 0);
INSERT INTO paretiMat (IDpar,nr,cat,descr,spess,rho,lambda,ID,azienda,c,mu,res) VALUES
(1,1,'INT','Intonaco di calce e cemento',0.008,1800,0.9,2,'',1000,20,0),
(1,2,'ISO','Polistirene espanso sinterizzato con grafite (EPS grigio)',0.12,17,0.031,51,'',1450,50,0),
(1,3,'MUR','Blocco in laterizio alveolato',0.3,800,0.22,12,'',1000,10,0),
(1,4,'INT','Intonaco di calce e sabbia',0.015,1600,0.8,1,'',1000,10,0);
CREATE TABLE condSup (IDpar INTEGER PRIMARY KEY, bsupI INTEGER NOT NULL DEFAULT 0, bsupE INTEGER NOT NULL DEFAULT 4,
  orient INTEGER NOT NULL DEFAULT 1, tipoCalcSup INTEGER NOT NULL DEFAULT 0, indClass INTEGER NOT NULL DEFAULT 3,
  tint REAL DEFAULT 20, phiI REAL DEFAULT 65, G REAL DEFAULT 0, vol REAL DEFAULT 0, ricAria REAL DEFAULT 0.5,
  ricAria0 REAL DEFAULT 0, ricAria1 REAL DEFAULT 0, nConst INTEGER DEFAULT 1, bDefault INTEGER DEFAULT 1,
  tipoAmbNrisc INTEGER DEFAULT 0, btr REAL DEFAULT 1, tipoTerr INTEGER DEFAULT 1, lambdaTerra REAL, areaPav REAL DEFAULT 0,
  perim REAL DEFAULT 0, Z REAL DEFAULT 0, W REAL DEFAULT 0, uPav REAL DEFAULT 0, vVent REAL DEFAULT 0, epsAer REAL DEFAULT 0,
  tipoScherm INTEGER DEFAULT 0, fw REAL DEFAULT 0);
INSERT INTO condSup (IDpar,bsupE,orient) VALUES
(1,4,1);
CREATE TABLE condEsterne (IDpar INTEGER NOT NULL, BclimaUte INTEGER NOT NULL DEFAULT 0, BcalcAlpha INTEGER NOT NULL DEFAULT 0,
  BcalcEps INTEGER NOT NULL DEFAULT 0, BcalcRse INTEGER NOT NULL DEFAULT 0, BclimaAnno INTEGER NOT NULL DEFAULT 0,
  Vv REAL NOT NULL DEFAULT 4, BTskyMis INTEGER NOT NULL DEFAULT 0, Tsky REAL NOT NULL DEFAULT 0, BPhiSky INTEGER NOT NULL DEFAULT 0);
CREATE TABLE condEstMis (IDpar INTEGER NOT NULL, nr INTEGER NOT NULL, TaeMis REAL NOT NULL, Imis REAL NOT NULL, TseMis REAL NOT NULL);
-- proposed: ClsCarDina (curva Wmis|Dws|Dww|MuMis|LambdaMis|Sd) and ClsMatSost data of user materials, as in zenvozo.sql
CREATE TABLE carDina (IDmat INTEGER NOT NULL, nr INTEGER NOT NULL DEFAULT 0, Bdina INTEGER DEFAULT 0, Tipo INTEGER DEFAULT 0,
  TipoUM INTEGER DEFAULT 1, Ft REAL DEFAULT 0, Fw REAL DEFAULT 0, W100 REAL DEFAULT 0, Wrif REAL DEFAULT 0, UrRif REAL DEFAULT 0.5,
  UrProg REAL DEFAULT 0.5, Tprog REAL DEFAULT 10, LambdaD REAL DEFAULT 0);
CREATE TABLE carDinaCurva (IDmat INTEGER NOT NULL, nr INTEGER NOT NULL DEFAULT 0, curva TEXT NOT NULL, X REAL, Y REAL, V REAL);
CREATE TABLE matSost (IDmat INTEGER NOT NULL, nr INTEGER NOT NULL DEFAULT 0, tipoUnitDich INTEGER DEFAULT 2, valUnitDich REAL DEFAULT 1,
  bAgg INTEGER DEFAULT 0, bModuli TEXT DEFAULT '', bIndicatori TEXT DEFAULT '');
CREATE TABLE matSostVal (IDmat INTEGER NOT NULL, nr INTEGER NOT NULL DEFAULT 0, indicatore INTEGER NOT NULL, modulo INTEGER NOT NULL, valore REAL NOT NULL);
