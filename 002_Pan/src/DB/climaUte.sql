-- PAN 8 user climate archive template (Prog.Clima.ConnCliUte, DB/climaUte.mdb); same tables in a .pan when prog.indNorma < 0. datiOrari ora 1..8760; irradiances W/m2 (I_xx vertical S..SO), P Pa, UR %, Vv m/s, dirV deg, pioggia mm; datiMensili: monthly means, same units
CREATE TABLE localita (IDloc INTEGER PRIMARY KEY, nome TEXT NOT NULL, latGr REAL DEFAULT 0, latMin INTEGER DEFAULT 0, latSec INTEGER DEFAULT 0,
  longGr REAL DEFAULT 0, longMin INTEGER DEFAULT 0, longSec INTEGER DEFAULT 0, alt REAL DEFAULT 0, fuso INTEGER DEFAULT 1, Tprog REAL);
CREATE TABLE datiOrari (IDloc INTEGER NOT NULL, ora INTEGER NOT NULL, Te REAL, Idn REAL, Idh REAL, Idif REAL, Igh REAL,
  I_S REAL, I_SE REAL, I_E REAL, I_NE REAL, I_N REAL, I_NO REAL, I_O REAL, I_SO REAL, P REAL, UR REAL, Vv REAL, dirV REAL, pioggia REAL);
CREATE TABLE datiMensili (IDloc INTEGER NOT NULL, mese INTEGER NOT NULL, Te REAL, Idh REAL, Idif REAL, Igh REAL,
  I_S REAL, I_SE REAL, I_E REAL, I_NE REAL, I_N REAL, I_NO REAL, I_O REAL, I_SO REAL, P REAL, UR REAL, Vv REAL);
INSERT INTO localita (IDloc,nome,latGr,latMin,longGr,longMin,alt,fuso,Tprog) VALUES
(1,'Milano (esempio, medie mensili UNI 10349)',45,28,9,11,122,1,-5);
INSERT INTO datiMensili (IDloc,mese,Te,Idh,Idif,Igh,I_S,I_SE,I_E,I_NE,I_N,I_NO,I_O,I_SO,P,UR,Vv) VALUES
(1,1,1.7,14.2,26.3,40.5,55.1,44.3,26.3,17.5,17.2,17.5,26.3,44.3,590,86,1.3),
(1,2,4.2,29.7,39.8,69.4,81.2,67.3,44.5,28.9,26.8,28.9,44.5,67.3,660,80,1.3),
(1,3,9.2,59.8,61.7,121.5,111.1,99.4,75.7,51.2,43,51.2,75.7,99.4,840,72,1.3),
(1,4,14,88.9,82.4,171.3,114.7,115.7,102.8,77,59.9,77,102.8,115.7,1150,72,1.3),
(1,5,17.9,117.7,97.6,215.3,113.3,126.1,126.2,102.4,79.8,102.4,126.2,126.1,1460,71,1.3),
(1,6,22.5,133.4,103.9,237.3,111.7,129.7,137.7,116.2,92.5,116.2,137.7,129.7,1880,69,1.3),
(1,7,25.1,163.7,97.9,261.6,125.4,147.1,153.9,124.6,93.6,124.6,153.9,147.1,2170,68,1.3),
(1,8,24.1,123.2,87.4,210.6,126.9,135.3,126.5,95.2,70.1,95.2,126.5,135.3,2100,70,1.3),
(1,9,20.4,87.2,69.1,156.2,129.7,121.6,97.4,65.5,50.2,65.5,97.4,121.6,1770,74,1.3),
(1,10,14,52.1,45.1,97.2,114.9,96.1,64.1,37.7,32.3,37.7,64.1,96.1,1290,81,1.3),
(1,11,7.9,20,29.8,49.8,68.5,55,32.8,20.6,19.9,20.6,32.8,55,920,86,1.3),
(1,12,3.1,12.7,23.2,35.9,53.6,42.5,23.8,15.4,15.2,15.4,23.8,42.5,660,87,1.3);
INSERT INTO localita (IDloc,nome,latGr,latMin,longGr,longMin,alt,fuso,Tprog) VALUES
(2,'Milano (esempio, anno orario sintetico dalle medie mensili)',45,28,9,11,122,1,-5);
INSERT INTO datiOrari (IDloc,ora,Te,Idn,Idh,Idif,Igh,I_S,I_SE,I_E,I_NE,I_N,I_NO,I_O,I_SO,P,UR,Vv,dirV,pioggia)
WITH RECURSIVE h(i) AS (SELECT 0 UNION ALL SELECT i+1 FROM h WHERE i<8759),
a AS (SELECT i, i/24 AS d, (i%24)+0.5 AS t, radians(23.45*sin(2*pi()*(285+i/24)/365.0)) AS de, radians(45.467) AS la,
  radians(15*((i%24)+0.5-12)) AS w,
  CASE WHEN i/24<31 THEN 1 WHEN i/24<59 THEN 2 WHEN i/24<90 THEN 3 WHEN i/24<120 THEN 4 WHEN i/24<151 THEN 5 WHEN i/24<181 THEN 6
  WHEN i/24<212 THEN 7 WHEN i/24<243 THEN 8 WHEN i/24<273 THEN 9 WHEN i/24<304 THEN 10 WHEN i/24<334 THEN 11 ELSE 12 END AS m FROM h),
b AS (SELECT a.*, max(sin(la)*sin(de)+cos(la)*cos(de)*cos(w),0) AS cz FROM a),
c AS (SELECT b.*, cz/sum(cz) OVER (PARTITION BY d) AS fr FROM b),
e AS (SELECT c.i, c.de, c.la, c.w, c.cz, M.Te+4*cos(2*pi()*(c.t-15)/24) AS T, 24*M.Igh*c.fr AS gh, 24*M.Idif*c.fr AS gd, M.P, M.Vv
  FROM c JOIN datiMensili M ON M.IDloc=1 AND M.mese=c.m),
o(k,g) AS (VALUES (1,0),(2,-45),(3,-90),(4,-135),(5,180),(6,135),(7,90),(8,45)),
v AS (SELECT e.i, o.k, iif(e.cz>0.05,(e.gh-e.gd)*max(-sin(de)*cos(la)*cos(radians(g))+cos(de)*sin(la)*cos(radians(g))*cos(w)
  +cos(de)*sin(radians(g))*sin(w),0)/e.cz,0)+e.gd/2+0.1*e.gh AS iv FROM e, o)
SELECT 2, e.i+1, round(T,1), round(iif(cz>0.05,(gh-gd)/cz,0),1), round(gh-gd,1), round(gd,1), round(gh,1),
  round(sum(iif(k=1,iv,0)),1), round(sum(iif(k=2,iv,0)),1), round(sum(iif(k=3,iv,0)),1), round(sum(iif(k=4,iv,0)),1),
  round(sum(iif(k=5,iv,0)),1), round(sum(iif(k=6,iv,0)),1), round(sum(iif(k=7,iv,0)),1), round(sum(iif(k=8,iv,0)),1), P,
  round(min(100,100*P/iif(T>=0,610.5*exp(17.269*T/(237.3+T)),610.5*exp(21.875*T/(265.5+T)))),1), Vv, 0, 0
FROM e JOIN v ON v.i=e.i GROUP BY e.i ORDER BY e.i;
