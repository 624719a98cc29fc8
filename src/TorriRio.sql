-- TorriRio database for MySQL / MariaDB (the program's MySQL path, myDatabasetype 2).
-- Load into an empty database:  mysql -uroot torririo < TorriRio.sql
-- The forms write some table names in two cases (Arcardwater / ArcardWater): the server runs
-- with lower_case_table_names=1. Loading the file again keeps the tables and rows already there.
-- Dates are DATE (the forms write them through CheckDate, the time goes to Times as text),
-- money and quantities DECIMAL(18,2), running numbers INT, pictures LONGBLOB.

SET NAMES utf8mb4;

CREATE TABLE IF NOT EXISTS Company (
  Companyname VARCHAR(255) NULL DEFAULT '',
  Companyshortname VARCHAR(255) NULL DEFAULT '',
  Companybranchcode VARCHAR(50) NULL DEFAULT '',
  Companyaddr1 VARCHAR(255) NULL DEFAULT '',
  Companyaddr2 VARCHAR(255) NULL DEFAULT '',
  Companytel VARCHAR(255) NULL DEFAULT '',
  Companyfax VARCHAR(255) NULL DEFAULT '',
  Companymail VARCHAR(255) NULL DEFAULT '',
  Companyweb VARCHAR(255) NULL DEFAULT '',
  Companytax VARCHAR(50) NULL DEFAULT '',
  Settax VARCHAR(10) NULL DEFAULT '',
  Taxrate DECIMAL(18,2) NULL DEFAULT 0,
  Runningdoc VARCHAR(10) NULL DEFAULT '',
  Runningdigit INT NULL DEFAULT 0,
  Cleartext VARCHAR(10) NULL DEFAULT '',
  Seekauto VARCHAR(10) NULL DEFAULT '',
  Logclear INT NULL DEFAULT 0,
  Formcolor VARCHAR(10) NULL DEFAULT '',
  Waterrate DECIMAL(18,2) NULL DEFAULT 0,
  Electricrate DECIMAL(18,2) NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Docno (
  Arcoderef VARCHAR(20) NULL DEFAULT '',
  Arcoderun INT NULL DEFAULT 0,
  Apcoderef VARCHAR(20) NULL DEFAULT '',
  Apcoderun INT NULL DEFAULT 0,
  Arcarddocref VARCHAR(20) NULL DEFAULT '',
  Arcarddocrun INT NULL DEFAULT 0,
  Calccarddocref VARCHAR(20) NULL DEFAULT '',
  Calccarddocrun INT NULL DEFAULT 0,
  Billingdocref VARCHAR(20) NULL DEFAULT '',
  Billingdocrun INT NULL DEFAULT 0,
  Tempdocref VARCHAR(20) NULL DEFAULT '',
  Tempdocrun INT NULL DEFAULT 0,
  Taxdocref VARCHAR(20) NULL DEFAULT '',
  Taxdocrun INT NULL DEFAULT 0,
  Maintaindocref VARCHAR(20) NULL DEFAULT '',
  Maintaindocrun INT NULL DEFAULT 0,
  Arcomplaindocref VARCHAR(20) NULL DEFAULT '',
  Arcomplaindocrun INT NULL DEFAULT 0,
  Reservedocref VARCHAR(20) NULL DEFAULT '',
  Reservedocrun INT NULL DEFAULT 0,
  Insuredocref VARCHAR(20) NULL DEFAULT '',
  Insuredocrun INT NULL DEFAULT 0,
  Depositdocref VARCHAR(20) NULL DEFAULT '',
  Depositdocrun INT NULL DEFAULT 0,
  Paydocref VARCHAR(20) NULL DEFAULT '',
  Paydocrun INT NULL DEFAULT 0,
  Accdatadocref VARCHAR(20) NULL DEFAULT '',
  Accdatadocrun INT NULL DEFAULT 0,
  Otherpaydocref VARCHAR(20) NULL DEFAULT '',
  Otherpaydocrun INT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Personcode (
  Personcode VARCHAR(50) NULL DEFAULT '',
  Persontitle VARCHAR(255) NULL DEFAULT '',
  Personname VARCHAR(255) NULL DEFAULT '',
  Personnickname VARCHAR(255) NULL DEFAULT '',
  Personidcard VARCHAR(50) NULL DEFAULT '',
  Depart VARCHAR(255) NULL DEFAULT '',
  Positions VARCHAR(255) NULL DEFAULT '',
  Personaddr1 VARCHAR(255) NULL DEFAULT '',
  Personaddr2 VARCHAR(255) NULL DEFAULT '',
  Persontel VARCHAR(255) NULL DEFAULT '',
  Personfax VARCHAR(255) NULL DEFAULT '',
  Personmail VARCHAR(255) NULL DEFAULT '',
  Personwebsite VARCHAR(255) NULL DEFAULT '',
  Prguser VARCHAR(10) NULL DEFAULT '',
  Passwords VARCHAR(20) NULL DEFAULT '',
  Comments VARCHAR(255) NULL DEFAULT '',
  Personpicture LONGBLOB NULL,
  KEY ix_personcode_personcode (Personcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Permission (
  Usercode VARCHAR(50) NULL DEFAULT '',
  Formname VARCHAR(50) NULL DEFAULT '',
  Formtext VARCHAR(255) NULL DEFAULT '',
  Canopen VARCHAR(10) NULL DEFAULT '',
  Canadd VARCHAR(10) NULL DEFAULT '',
  Canedit VARCHAR(10) NULL DEFAULT '',
  Candelete VARCHAR(10) NULL DEFAULT '',
  Canprint VARCHAR(10) NULL DEFAULT '',
  Candesign VARCHAR(10) NULL DEFAULT '',
  KEY ix_permission_usercode_formname (Usercode,Formname)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Programlog (
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  Formname VARCHAR(50) NULL DEFAULT '',
  Formtext VARCHAR(255) NULL DEFAULT '',
  Docno VARCHAR(50) NULL DEFAULT '',
  Actions VARCHAR(10) NULL DEFAULT '',
  KEY ix_programlog_days (Days)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Roomtypecode (
  Roomtypecode VARCHAR(50) NULL DEFAULT '',
  Roomtypedes VARCHAR(255) NULL DEFAULT '',
  KEY ix_roomtypecode_roomtypecode (Roomtypecode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Floorcode (
  Floorcode VARCHAR(50) NULL DEFAULT '',
  Floordes VARCHAR(255) NULL DEFAULT '',
  KEY ix_floorcode_floorcode (Floorcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Buildcode (
  Buildcode VARCHAR(50) NULL DEFAULT '',
  Builddes VARCHAR(255) NULL DEFAULT '',
  KEY ix_buildcode_buildcode (Buildcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Groupdoc (
  Groupdoc VARCHAR(50) NULL DEFAULT '',
  Groupdocdes VARCHAR(255) NULL DEFAULT '',
  KEY ix_groupdoc_groupdoc (Groupdoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Argroupcode (
  Argroupcode VARCHAR(50) NULL DEFAULT '',
  Argroupdes VARCHAR(255) NULL DEFAULT '',
  KEY ix_argroupcode_argroupcode (Argroupcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Apgroupcode (
  Apgroupcode VARCHAR(50) NULL DEFAULT '',
  Apgroupdes VARCHAR(255) NULL DEFAULT '',
  KEY ix_apgroupcode_apgroupcode (Apgroupcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Nationcode (
  Nationcode VARCHAR(100) NULL DEFAULT '',
  KEY ix_nationcode_nationcode (Nationcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Occcode (
  Occcode VARCHAR(100) NULL DEFAULT '',
  KEY ix_occcode_occcode (Occcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Roomcode (
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Roomname VARCHAR(255) NULL DEFAULT '',
  Roomtypecode VARCHAR(50) NULL DEFAULT '',
  Floorcode VARCHAR(50) NULL DEFAULT '',
  Buildcode VARCHAR(50) NULL DEFAULT '',
  Price DECIMAL(18,2) NULL DEFAULT 0,
  Roomstatus VARCHAR(10) NULL DEFAULT '',
  Refdoc VARCHAR(50) NULL DEFAULT '',
  Comments VARCHAR(255) NULL DEFAULT '',
  Roompicture LONGBLOB NULL,
  -- the seek dialogs look an occupied room up by its contract, which Refdoc holds
  Arcarddoc VARCHAR(50) AS (Refdoc) VIRTUAL,
  KEY ix_roomcode_roomcode (Roomcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Bookcode (
  Bookcode VARCHAR(50) NULL DEFAULT '',
  Bookdes VARCHAR(255) NULL DEFAULT '',
  Bookname VARCHAR(255) NULL DEFAULT '',
  Bookacc VARCHAR(255) NULL DEFAULT '',
  KEY ix_bookcode_bookcode (Bookcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Acccode (
  Acccode VARCHAR(50) NULL DEFAULT '',
  Accdes VARCHAR(255) NULL DEFAULT '',
  Acctype VARCHAR(10) NULL DEFAULT '',
  Paytype VARCHAR(10) NULL DEFAULT '',
  Usecount VARCHAR(20) NULL DEFAULT '',
  Paymoney DECIMAL(18,2) NULL DEFAULT 0,
  Taxcalc VARCHAR(10) NULL DEFAULT '',
  KEY ix_acccode_acccode (Acccode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Conditionhead (
  Conditioncode VARCHAR(50) NULL DEFAULT '',
  Conditiondes VARCHAR(255) NULL DEFAULT '',
  Conditiontype VARCHAR(10) NULL DEFAULT '',
  Conditionpaytype VARCHAR(10) NULL DEFAULT '',
  KEY ix_conditionhead_conditioncode (Conditioncode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Conditiondetail (
  Conditioncode VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Beginquan DECIMAL(18,2) NULL DEFAULT 0,
  Endquan DECIMAL(18,2) NULL DEFAULT 0,
  Paymoney DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_conditiondetail_conditioncode (Conditioncode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Arcode (
  Arcode VARCHAR(50) NULL DEFAULT '',
  Artitle VARCHAR(255) NULL DEFAULT '',
  Arname VARCHAR(255) NULL DEFAULT '',
  Arnickname VARCHAR(255) NULL DEFAULT '',
  Araddr1 VARCHAR(255) NULL DEFAULT '',
  Araddr2 VARCHAR(255) NULL DEFAULT '',
  Artel VARCHAR(255) NULL DEFAULT '',
  Arfax VARCHAR(255) NULL DEFAULT '',
  Aremail VARCHAR(255) NULL DEFAULT '',
  Arwebsite VARCHAR(255) NULL DEFAULT '',
  Argroupcode VARCHAR(50) NULL DEFAULT '',
  Nationcode VARCHAR(100) NULL DEFAULT '',
  Occcode VARCHAR(100) NULL DEFAULT '',
  Arbirthday VARCHAR(255) NULL DEFAULT '',
  Aridcard VARCHAR(50) NULL DEFAULT '',
  Arbranchcode VARCHAR(50) NULL DEFAULT '',
  Arvisa VARCHAR(255) NULL DEFAULT '',
  Arpassport VARCHAR(255) NULL DEFAULT '',
  Arlevel VARCHAR(10) NULL DEFAULT '',
  Arpicture LONGBLOB NULL,
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_arcode_arcode (Arcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Arcontract (
  Arcode VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Contractidcard VARCHAR(50) NULL DEFAULT '',
  Contracttitle VARCHAR(255) NULL DEFAULT '',
  Contractname VARCHAR(255) NULL DEFAULT '',
  Contractrelation VARCHAR(255) NULL DEFAULT '',
  Contractaddr1 VARCHAR(255) NULL DEFAULT '',
  Contractaddr2 VARCHAR(255) NULL DEFAULT '',
  Contracttel VARCHAR(255) NULL DEFAULT '',
  Contractemail VARCHAR(255) NULL DEFAULT '',
  Contractcomment VARCHAR(255) NULL DEFAULT '',
  KEY ix_arcontract_arcode (Arcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Arcar (
  Arcode VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Cartype VARCHAR(10) NULL DEFAULT '',
  Carregno VARCHAR(255) NULL DEFAULT '',
  Carbrand VARCHAR(255) NULL DEFAULT '',
  Carclass VARCHAR(255) NULL DEFAULT '',
  Carcolor VARCHAR(255) NULL DEFAULT '',
  Caroccupant VARCHAR(255) NULL DEFAULT '',
  Cardocref VARCHAR(20) NULL DEFAULT '',
  Cardocpath VARCHAR(255) NULL DEFAULT '',
  KEY ix_arcar_arcode (Arcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Apcode (
  Apcode VARCHAR(50) NULL DEFAULT '',
  Aptitle VARCHAR(255) NULL DEFAULT '',
  Apname VARCHAR(255) NULL DEFAULT '',
  Apaddr1 VARCHAR(255) NULL DEFAULT '',
  Apaddr2 VARCHAR(255) NULL DEFAULT '',
  Aptel VARCHAR(255) NULL DEFAULT '',
  Apfax VARCHAR(255) NULL DEFAULT '',
  Apemail VARCHAR(255) NULL DEFAULT '',
  Apwebsite VARCHAR(255) NULL DEFAULT '',
  Apbirthday VARCHAR(255) NULL DEFAULT '',
  Apidcard VARCHAR(50) NULL DEFAULT '',
  Apbranchcode VARCHAR(50) NULL DEFAULT '',
  Apgroupcode VARCHAR(50) NULL DEFAULT '',
  Apcontactname1 VARCHAR(255) NULL DEFAULT '',
  Apcontacttel1 VARCHAR(255) NULL DEFAULT '',
  Apcontactdes1 VARCHAR(255) NULL DEFAULT '',
  Apcontactname2 VARCHAR(255) NULL DEFAULT '',
  Apcontacttel2 VARCHAR(255) NULL DEFAULT '',
  Apcontactdes2 VARCHAR(255) NULL DEFAULT '',
  Appicture LONGBLOB NULL,
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_apcode_apcode (Apcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Arcardhead (
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Groupdoc VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Contractday DATE NULL,
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Roomname VARCHAR(255) NULL DEFAULT '',
  Roomtypecode VARCHAR(50) NULL DEFAULT '',
  Floorcode VARCHAR(50) NULL DEFAULT '',
  Buildcode VARCHAR(50) NULL DEFAULT '',
  Doccode VARCHAR(50) NULL DEFAULT '',
  Doctitle VARCHAR(255) NULL DEFAULT '',
  Docname VARCHAR(255) NULL DEFAULT '',
  Docaddr1 VARCHAR(255) NULL DEFAULT '',
  Docaddr2 VARCHAR(255) NULL DEFAULT '',
  Doctel VARCHAR(255) NULL DEFAULT '',
  Docfax VARCHAR(255) NULL DEFAULT '',
  Docemail VARCHAR(255) NULL DEFAULT '',
  Docwebsite VARCHAR(255) NULL DEFAULT '',
  Docidcard VARCHAR(50) NULL DEFAULT '',
  Docbranchcode VARCHAR(50) NULL DEFAULT '',
  Docvisa VARCHAR(255) NULL DEFAULT '',
  Docpassport VARCHAR(255) NULL DEFAULT '',
  Nationcode VARCHAR(100) NULL DEFAULT '',
  Occcode VARCHAR(100) NULL DEFAULT '',
  Docbirthday VARCHAR(255) NULL DEFAULT '',
  Renttype VARCHAR(10) NULL DEFAULT '',
  Begindaycontract DATE NULL,
  Enddaycontract DATE NULL,
  Checkendday VARCHAR(10) NULL DEFAULT '',
  Taxtype VARCHAR(10) NULL DEFAULT '',
  Taxrate DECIMAL(18,2) NULL DEFAULT 0,
  Payday INT NULL DEFAULT 0,
  Beginpayitem VARCHAR(50) NULL DEFAULT '',
  Contractmin INT NULL DEFAULT 0,
  Cardstatus VARCHAR(10) NULL DEFAULT '',
  Rentmoney DECIMAL(18,2) NULL DEFAULT 0,
  Renttaxcalc VARCHAR(10) NULL DEFAULT '',
  Watertype VARCHAR(10) NULL DEFAULT '',
  Watertaxcalc VARCHAR(10) NULL DEFAULT '',
  Watercondition VARCHAR(50) NULL DEFAULT '',
  Waterfixrate DECIMAL(18,2) NULL DEFAULT 0,
  Waterrate DECIMAL(18,2) NULL DEFAULT 0,
  Waterbegin DECIMAL(18,2) NULL DEFAULT 0,
  Electrictype VARCHAR(10) NULL DEFAULT '',
  Electrictaxcalc VARCHAR(10) NULL DEFAULT '',
  Electriccondition VARCHAR(50) NULL DEFAULT '',
  Electricfixrate DECIMAL(18,2) NULL DEFAULT 0,
  Electricrate DECIMAL(18,2) NULL DEFAULT 0,
  Electricbegin DECIMAL(18,2) NULL DEFAULT 0,
  Totalrecvdeposit DECIMAL(18,2) NULL DEFAULT 0,
  Totalpaydeposit DECIMAL(18,2) NULL DEFAULT 0,
  Totaldepositmoney DECIMAL(18,2) NULL DEFAULT 0,
  Totalrecvreserve DECIMAL(18,2) NULL DEFAULT 0,
  Totalpayreserve DECIMAL(18,2) NULL DEFAULT 0,
  Totalreservemoney DECIMAL(18,2) NULL DEFAULT 0,
  Totalrecvinsure DECIMAL(18,2) NULL DEFAULT 0,
  Totalpayinsure DECIMAL(18,2) NULL DEFAULT 0,
  Totalinsuremoney DECIMAL(18,2) NULL DEFAULT 0,
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_arcardhead_arcarddoc (Arcarddoc),
  KEY ix_arcardhead_roomcode (Roomcode)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Arcarddetail (
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Payitem VARCHAR(50) NULL DEFAULT '',
  Dateline DATE NULL,
  Daypay DATE NULL,
  Paydoc VARCHAR(50) NULL DEFAULT '',
  Calccarddoc VARCHAR(50) NULL DEFAULT '',
  Paystatus VARCHAR(10) NULL DEFAULT '',
  Totaltrade DECIMAL(18,2) NULL DEFAULT 0,
  Totaltax DECIMAL(18,2) NULL DEFAULT 0,
  Totalamount DECIMAL(18,2) NULL DEFAULT 0,
  Totaldepositmoney DECIMAL(18,2) NULL DEFAULT 0,
  Totalreserve DECIMAL(18,2) NULL DEFAULT 0,
  Totalinsure DECIMAL(18,2) NULL DEFAULT 0,
  Totalreducepercent DECIMAL(18,2) NULL DEFAULT 0,
  Totalreducemoney DECIMAL(18,2) NULL DEFAULT 0,
  Totalall DECIMAL(18,2) NULL DEFAULT 0,
  Totalpaymoney DECIMAL(18,2) NULL DEFAULT 0,
  Totalremain DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_arcarddetail_arcarddoc (Arcarddoc),
  KEY ix_arcarddetail_calccarddoc (Calccarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Arcardroommoney (
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Acccode VARCHAR(50) NULL DEFAULT '',
  Accdes VARCHAR(255) NULL DEFAULT '',
  Acctype VARCHAR(10) NULL DEFAULT '',
  Paytype VARCHAR(10) NULL DEFAULT '',
  Taxcalc VARCHAR(10) NULL DEFAULT '',
  Usecount VARCHAR(20) NULL DEFAULT '',
  Quan DECIMAL(18,2) NULL DEFAULT 0,
  Price DECIMAL(18,2) NULL DEFAULT 0,
  Sumprice DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_arcardroommoney_arcarddoc (Arcarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Arcardwater (
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Payitem VARCHAR(50) NULL DEFAULT '',
  Waterbeginno DECIMAL(18,2) NULL DEFAULT 0,
  Waterendno DECIMAL(18,2) NULL DEFAULT 0,
  Waterunit DECIMAL(18,2) NULL DEFAULT 0,
  Waterrate DECIMAL(18,2) NULL DEFAULT 0,
  Watermoney DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_arcardwater_arcarddoc (Arcarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Arcardelectric (
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Payitem VARCHAR(50) NULL DEFAULT '',
  Electricbeginno DECIMAL(18,2) NULL DEFAULT 0,
  Electricendno DECIMAL(18,2) NULL DEFAULT 0,
  Electricunit DECIMAL(18,2) NULL DEFAULT 0,
  Electricrate DECIMAL(18,2) NULL DEFAULT 0,
  Electricmoney DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_arcardelectric_arcarddoc (Arcarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Arcardinroom (
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Arcode VARCHAR(50) NULL DEFAULT '',
  Artitle VARCHAR(255) NULL DEFAULT '',
  Arname VARCHAR(255) NULL DEFAULT '',
  Arnickname VARCHAR(255) NULL DEFAULT '',
  Artel VARCHAR(255) NULL DEFAULT '',
  Arfax VARCHAR(255) NULL DEFAULT '',
  Aremail VARCHAR(255) NULL DEFAULT '',
  KEY ix_arcardinroom_arcarddoc (Arcarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Reservemoney (
  Docno VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Refdoc VARCHAR(50) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Doccode VARCHAR(50) NULL DEFAULT '',
  Doctitle VARCHAR(255) NULL DEFAULT '',
  Docname VARCHAR(255) NULL DEFAULT '',
  Docaddr1 VARCHAR(255) NULL DEFAULT '',
  Docaddr2 VARCHAR(255) NULL DEFAULT '',
  Doctel VARCHAR(255) NULL DEFAULT '',
  Docemail VARCHAR(255) NULL DEFAULT '',
  Docidcard VARCHAR(50) NULL DEFAULT '',
  Docbranchcode VARCHAR(50) NULL DEFAULT '',
  Part VARCHAR(255) NULL DEFAULT '',
  Acccode VARCHAR(50) NULL DEFAULT '',
  Accdes VARCHAR(255) NULL DEFAULT '',
  Acctype VARCHAR(10) NULL DEFAULT '',
  Paytype VARCHAR(10) NULL DEFAULT '',
  Recvreserve DECIMAL(18,2) NULL DEFAULT 0,
  Payreserve DECIMAL(18,2) NULL DEFAULT 0,
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_reservemoney_docno (Docno),
  KEY ix_reservemoney_arcarddoc (Arcarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Insuremoney (
  Docno VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Refdoc VARCHAR(50) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Doccode VARCHAR(50) NULL DEFAULT '',
  Doctitle VARCHAR(255) NULL DEFAULT '',
  Docname VARCHAR(255) NULL DEFAULT '',
  Docaddr1 VARCHAR(255) NULL DEFAULT '',
  Docaddr2 VARCHAR(255) NULL DEFAULT '',
  Doctel VARCHAR(255) NULL DEFAULT '',
  Docemail VARCHAR(255) NULL DEFAULT '',
  Docidcard VARCHAR(50) NULL DEFAULT '',
  Docbranchcode VARCHAR(50) NULL DEFAULT '',
  Part VARCHAR(255) NULL DEFAULT '',
  Acccode VARCHAR(50) NULL DEFAULT '',
  Accdes VARCHAR(255) NULL DEFAULT '',
  Acctype VARCHAR(10) NULL DEFAULT '',
  Paytype VARCHAR(10) NULL DEFAULT '',
  Recvinsure DECIMAL(18,2) NULL DEFAULT 0,
  Payinsure DECIMAL(18,2) NULL DEFAULT 0,
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_insuremoney_docno (Docno),
  KEY ix_insuremoney_arcarddoc (Arcarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Depositmoney (
  Docno VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Refdoc VARCHAR(50) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Doccode VARCHAR(50) NULL DEFAULT '',
  Doctitle VARCHAR(255) NULL DEFAULT '',
  Docname VARCHAR(255) NULL DEFAULT '',
  Docaddr1 VARCHAR(255) NULL DEFAULT '',
  Docaddr2 VARCHAR(255) NULL DEFAULT '',
  Doctel VARCHAR(255) NULL DEFAULT '',
  Docemail VARCHAR(255) NULL DEFAULT '',
  Docidcard VARCHAR(50) NULL DEFAULT '',
  Docbranchcode VARCHAR(50) NULL DEFAULT '',
  Part VARCHAR(255) NULL DEFAULT '',
  Acccode VARCHAR(50) NULL DEFAULT '',
  Accdes VARCHAR(255) NULL DEFAULT '',
  Acctype VARCHAR(10) NULL DEFAULT '',
  Paytype VARCHAR(10) NULL DEFAULT '',
  Recvdeposit DECIMAL(18,2) NULL DEFAULT 0,
  Paydeposit DECIMAL(18,2) NULL DEFAULT 0,
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_depositmoney_docno (Docno),
  KEY ix_depositmoney_arcarddoc (Arcarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Watermeterhead (
  Payitem VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Personcode VARCHAR(50) NULL DEFAULT '',
  Persontitle VARCHAR(255) NULL DEFAULT '',
  Personname VARCHAR(255) NULL DEFAULT '',
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_watermeterhead_payitem (Payitem)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Watermeterdetail (
  Payitem VARCHAR(50) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  OldWatermeter DECIMAL(18,2) NULL DEFAULT 0,
  Watermeter DECIMAL(18,2) NULL DEFAULT 0,
  Watermeterunit DECIMAL(18,2) NULL DEFAULT 0,
  Waterrate DECIMAL(18,2) NULL DEFAULT 0,
  Watermoney DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_watermeterdetail_payitem (Payitem)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Electricmeterhead (
  Payitem VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Personcode VARCHAR(50) NULL DEFAULT '',
  Persontitle VARCHAR(255) NULL DEFAULT '',
  Personname VARCHAR(255) NULL DEFAULT '',
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_electricmeterhead_payitem (Payitem)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Electricmeterdetail (
  Payitem VARCHAR(50) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  OldElectricmeter DECIMAL(18,2) NULL DEFAULT 0,
  Electricmeter DECIMAL(18,2) NULL DEFAULT 0,
  Electricmeterunit DECIMAL(18,2) NULL DEFAULT 0,
  Electricrate DECIMAL(18,2) NULL DEFAULT 0,
  Electricmoney DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_electricmeterdetail_payitem (Payitem)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Otherpayhead (
  Docno VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Payitem VARCHAR(50) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Doccode VARCHAR(50) NULL DEFAULT '',
  Doctitle VARCHAR(255) NULL DEFAULT '',
  Docname VARCHAR(255) NULL DEFAULT '',
  Docaddr1 VARCHAR(255) NULL DEFAULT '',
  Docaddr2 VARCHAR(255) NULL DEFAULT '',
  Doctel VARCHAR(255) NULL DEFAULT '',
  Docfax VARCHAR(255) NULL DEFAULT '',
  Docemail VARCHAR(255) NULL DEFAULT '',
  Docwebsite VARCHAR(255) NULL DEFAULT '',
  Docidcard VARCHAR(50) NULL DEFAULT '',
  Docbranchcode VARCHAR(50) NULL DEFAULT '',
  Taxtype VARCHAR(10) NULL DEFAULT '',
  Taxrate DECIMAL(18,2) NULL DEFAULT 0,
  Totaltrade DECIMAL(18,2) NULL DEFAULT 0,
  Totaltax DECIMAL(18,2) NULL DEFAULT 0,
  Totalamount DECIMAL(18,2) NULL DEFAULT 0,
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_otherpayhead_docno (Docno),
  KEY ix_otherpayhead_arcarddoc (Arcarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Otherpaydetail (
  Docno VARCHAR(50) NULL DEFAULT '',
  Payitem VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Acccode VARCHAR(50) NULL DEFAULT '',
  Accdes VARCHAR(255) NULL DEFAULT '',
  Acctype VARCHAR(10) NULL DEFAULT '',
  Paytype VARCHAR(10) NULL DEFAULT '',
  Taxcalc VARCHAR(10) NULL DEFAULT '',
  Usecount VARCHAR(20) NULL DEFAULT '',
  Quan DECIMAL(18,2) NULL DEFAULT 0,
  Price DECIMAL(18,2) NULL DEFAULT 0,
  Sumprice DECIMAL(18,2) NULL DEFAULT 0,
  Reduceitempercent DECIMAL(18,2) NULL DEFAULT 0,
  Reduceitemmoney DECIMAL(18,2) NULL DEFAULT 0,
  Priceamount DECIMAL(18,2) NULL DEFAULT 0,
  Moneytrade DECIMAL(18,2) NULL DEFAULT 0,
  Moneytax DECIMAL(18,2) NULL DEFAULT 0,
  Amount DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_otherpaydetail_docno (Docno)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Calccardhead (
  Docno VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Payitem VARCHAR(50) NULL DEFAULT '',
  Dateline DATE NULL,
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Roomname VARCHAR(255) NULL DEFAULT '',
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Doccode VARCHAR(50) NULL DEFAULT '',
  Doctitle VARCHAR(255) NULL DEFAULT '',
  Docname VARCHAR(255) NULL DEFAULT '',
  Docaddr1 VARCHAR(255) NULL DEFAULT '',
  Docaddr2 VARCHAR(255) NULL DEFAULT '',
  Doctel VARCHAR(255) NULL DEFAULT '',
  Docfax VARCHAR(255) NULL DEFAULT '',
  Docemail VARCHAR(255) NULL DEFAULT '',
  Docidcard VARCHAR(50) NULL DEFAULT '',
  Docbranchcode VARCHAR(50) NULL DEFAULT '',
  Taxtype VARCHAR(10) NULL DEFAULT '',
  Taxrate DECIMAL(18,2) NULL DEFAULT 0,
  Totaltrade DECIMAL(18,2) NULL DEFAULT 0,
  Totaltax DECIMAL(18,2) NULL DEFAULT 0,
  Totalamount DECIMAL(18,2) NULL DEFAULT 0,
  Totaldepositmoney DECIMAL(18,2) NULL DEFAULT 0,
  Totalreserve DECIMAL(18,2) NULL DEFAULT 0,
  Totalinsure DECIMAL(18,2) NULL DEFAULT 0,
  Totalreducepercent DECIMAL(18,2) NULL DEFAULT 0,
  Totalreducemoney DECIMAL(18,2) NULL DEFAULT 0,
  Totalall DECIMAL(18,2) NULL DEFAULT 0,
  Calccardstatus VARCHAR(10) NULL DEFAULT '',
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_calccardhead_docno (Docno),
  KEY ix_calccardhead_payitem (Payitem),
  KEY ix_calccardhead_arcarddoc (Arcarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Calccarddetail (
  Docno VARCHAR(50) NULL DEFAULT '',
  Payitem VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Acccode VARCHAR(50) NULL DEFAULT '',
  Accdes VARCHAR(255) NULL DEFAULT '',
  Acctype VARCHAR(10) NULL DEFAULT '',
  Paytype VARCHAR(10) NULL DEFAULT '',
  Taxcalc VARCHAR(10) NULL DEFAULT '',
  Meterbeginno DECIMAL(18,2) NULL DEFAULT 0,
  Meterendno DECIMAL(18,2) NULL DEFAULT 0,
  Usecount VARCHAR(20) NULL DEFAULT '',
  Quan DECIMAL(18,2) NULL DEFAULT 0,
  Price DECIMAL(18,2) NULL DEFAULT 0,
  Sumprice DECIMAL(18,2) NULL DEFAULT 0,
  Reduceitempercent DECIMAL(18,2) NULL DEFAULT 0,
  Reduceitemmoney DECIMAL(18,2) NULL DEFAULT 0,
  Priceamount DECIMAL(18,2) NULL DEFAULT 0,
  Moneytrade DECIMAL(18,2) NULL DEFAULT 0,
  Moneytax DECIMAL(18,2) NULL DEFAULT 0,
  Amount DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_calccarddetail_docno (Docno)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Billinghead (
  Docno VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Refdoctype VARCHAR(10) NULL DEFAULT '',
  Refdoctrans VARCHAR(50) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Payitem VARCHAR(50) NULL DEFAULT '',
  Dateline DATE NULL,
  Doccode VARCHAR(50) NULL DEFAULT '',
  Doctitle VARCHAR(255) NULL DEFAULT '',
  Docname VARCHAR(255) NULL DEFAULT '',
  Docaddr1 VARCHAR(255) NULL DEFAULT '',
  Docaddr2 VARCHAR(255) NULL DEFAULT '',
  Doctel VARCHAR(255) NULL DEFAULT '',
  Docfax VARCHAR(255) NULL DEFAULT '',
  Docemail VARCHAR(255) NULL DEFAULT '',
  Docidcard VARCHAR(50) NULL DEFAULT '',
  Docbranchcode VARCHAR(50) NULL DEFAULT '',
  Taxtype VARCHAR(10) NULL DEFAULT '',
  Taxrate DECIMAL(18,2) NULL DEFAULT 0,
  Taxdoc VARCHAR(50) NULL DEFAULT '',
  Saletype VARCHAR(10) NULL DEFAULT '',
  Totaltrade DECIMAL(18,2) NULL DEFAULT 0,
  Totaltax DECIMAL(18,2) NULL DEFAULT 0,
  Totalamount DECIMAL(18,2) NULL DEFAULT 0,
  Totaldepositmoney DECIMAL(18,2) NULL DEFAULT 0,
  Totalreserve DECIMAL(18,2) NULL DEFAULT 0,
  Totalinsure DECIMAL(18,2) NULL DEFAULT 0,
  Totalreducepercent DECIMAL(18,2) NULL DEFAULT 0,
  Totalreducemoney DECIMAL(18,2) NULL DEFAULT 0,
  Totalall DECIMAL(18,2) NULL DEFAULT 0,
  Billingstatus VARCHAR(10) NULL DEFAULT '',
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_billinghead_docno (Docno),
  KEY ix_billinghead_arcarddoc (Arcarddoc),
  KEY ix_billinghead_payitem (Payitem)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Billingdetail (
  Docno VARCHAR(50) NULL DEFAULT '',
  Payitem VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Acccode VARCHAR(50) NULL DEFAULT '',
  Accdes VARCHAR(255) NULL DEFAULT '',
  Acctype VARCHAR(10) NULL DEFAULT '',
  Paytype VARCHAR(10) NULL DEFAULT '',
  Taxcalc VARCHAR(10) NULL DEFAULT '',
  Meterbeginno DECIMAL(18,2) NULL DEFAULT 0,
  Meterendno DECIMAL(18,2) NULL DEFAULT 0,
  Usecount VARCHAR(20) NULL DEFAULT '',
  Quan DECIMAL(18,2) NULL DEFAULT 0,
  Price DECIMAL(18,2) NULL DEFAULT 0,
  Sumprice DECIMAL(18,2) NULL DEFAULT 0,
  Reduceitempercent DECIMAL(18,2) NULL DEFAULT 0,
  Reduceitemmoney DECIMAL(18,2) NULL DEFAULT 0,
  Priceamount DECIMAL(18,2) NULL DEFAULT 0,
  Moneytrade DECIMAL(18,2) NULL DEFAULT 0,
  Moneytax DECIMAL(18,2) NULL DEFAULT 0,
  Amount DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_billingdetail_docno (Docno)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Payhead (
  Docno VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Doctype VARCHAR(10) NULL DEFAULT '',
  Refdoc VARCHAR(50) NULL DEFAULT '',
  Doccode VARCHAR(50) NULL DEFAULT '',
  Doctitle VARCHAR(255) NULL DEFAULT '',
  Docname VARCHAR(255) NULL DEFAULT '',
  Docaddr1 VARCHAR(255) NULL DEFAULT '',
  Docaddr2 VARCHAR(255) NULL DEFAULT '',
  Doctel VARCHAR(255) NULL DEFAULT '',
  Docfax VARCHAR(255) NULL DEFAULT '',
  Docemail VARCHAR(255) NULL DEFAULT '',
  Docwebsite VARCHAR(255) NULL DEFAULT '',
  Docidcard VARCHAR(50) NULL DEFAULT '',
  Docbranchcode VARCHAR(50) NULL DEFAULT '',
  Taxtype VARCHAR(10) NULL DEFAULT '',
  Taxrate DECIMAL(18,2) NULL DEFAULT 0,
  Saletype VARCHAR(10) NULL DEFAULT '',
  Dateline DATE NULL,
  Totaltrade DECIMAL(18,2) NULL DEFAULT 0,
  Totaltax DECIMAL(18,2) NULL DEFAULT 0,
  Totalamount DECIMAL(18,2) NULL DEFAULT 0,
  Totalreducepercent DECIMAL(18,2) NULL DEFAULT 0,
  Totalreducemoney DECIMAL(18,2) NULL DEFAULT 0,
  Totalall DECIMAL(18,2) NULL DEFAULT 0,
  Billingstatus VARCHAR(10) NULL DEFAULT '',
  Comments VARCHAR(255) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_payhead_docno (Docno)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Paydetail (
  Docno VARCHAR(50) NULL DEFAULT '',
  Items INT NULL DEFAULT 0,
  Acccode VARCHAR(50) NULL DEFAULT '',
  Accdes VARCHAR(255) NULL DEFAULT '',
  Acctype VARCHAR(10) NULL DEFAULT '',
  Paytype VARCHAR(10) NULL DEFAULT '',
  Taxcalc VARCHAR(10) NULL DEFAULT '',
  Usecount VARCHAR(20) NULL DEFAULT '',
  Quan DECIMAL(18,2) NULL DEFAULT 0,
  Price DECIMAL(18,2) NULL DEFAULT 0,
  Sumprice DECIMAL(18,2) NULL DEFAULT 0,
  Reduceitempercent DECIMAL(18,2) NULL DEFAULT 0,
  Reduceitemmoney DECIMAL(18,2) NULL DEFAULT 0,
  Priceamount DECIMAL(18,2) NULL DEFAULT 0,
  Moneytrade DECIMAL(18,2) NULL DEFAULT 0,
  Moneytax DECIMAL(18,2) NULL DEFAULT 0,
  Amount DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_paydetail_docno (Docno)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Accdatahead (
  Docno VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Frmsrc VARCHAR(50) NULL DEFAULT '',
  Srcdoc VARCHAR(50) NULL DEFAULT '',
  Refdoc VARCHAR(50) NULL DEFAULT '',
  Bookcode VARCHAR(50) NULL DEFAULT '',
  Bookdes VARCHAR(255) NULL DEFAULT '',
  Bookname VARCHAR(255) NULL DEFAULT '',
  Bookacc VARCHAR(255) NULL DEFAULT '',
  Totalrecvmoney DECIMAL(18,2) NULL DEFAULT 0,
  Totalpaymoney DECIMAL(18,2) NULL DEFAULT 0,
  Accstatus VARCHAR(10) NULL DEFAULT '',
  Usercode VARCHAR(50) NULL DEFAULT '',
  Username VARCHAR(255) NULL DEFAULT '',
  KEY ix_accdatahead_docno (Docno),
  KEY ix_accdatahead_refdoc (Refdoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Accdatadetail (
  Docno VARCHAR(50) NULL DEFAULT '',
  Docitems INT NULL DEFAULT 0,
  Acccode VARCHAR(50) NULL DEFAULT '',
  Accdes VARCHAR(255) NULL DEFAULT '',
  Acctype VARCHAR(10) NULL DEFAULT '',
  Paytype VARCHAR(10) NULL DEFAULT '',
  Part VARCHAR(255) NULL DEFAULT '',
  Recvmoney DECIMAL(18,2) NULL DEFAULT 0,
  Paymoney DECIMAL(18,2) NULL DEFAULT 0,
  KEY ix_accdatadetail_docno (Docno)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Maintainroom (
  Docno VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Refdoc VARCHAR(50) NULL DEFAULT '',
  Refbilltype VARCHAR(10) NULL DEFAULT '',
  Maintaindes1 VARCHAR(255) NULL DEFAULT '',
  Maintaindes2 VARCHAR(255) NULL DEFAULT '',
  Maintaindes3 VARCHAR(255) NULL DEFAULT '',
  Maintaindes4 VARCHAR(255) NULL DEFAULT '',
  Personcode VARCHAR(50) NULL DEFAULT '',
  Persontitle VARCHAR(255) NULL DEFAULT '',
  Personname VARCHAR(255) NULL DEFAULT '',
  Dayrepair DATE NULL,
  Techcode VARCHAR(50) NULL DEFAULT '',
  Techtitle VARCHAR(255) NULL DEFAULT '',
  Techname VARCHAR(255) NULL DEFAULT '',
  Maintainby VARCHAR(255) NULL DEFAULT '',
  Totalall DECIMAL(18,2) NULL DEFAULT 0,
  Maintainstatus VARCHAR(10) NULL DEFAULT '',
  Comments VARCHAR(255) NULL DEFAULT '',
  KEY ix_maintainroom_docno (Docno),
  KEY ix_maintainroom_arcarddoc (Arcarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS Arcomplain (
  Docno VARCHAR(50) NULL DEFAULT '',
  Days DATE NULL,
  Times VARCHAR(20) NULL DEFAULT '',
  Roomcode VARCHAR(50) NULL DEFAULT '',
  Arcarddoc VARCHAR(50) NULL DEFAULT '',
  Personcode VARCHAR(50) NULL DEFAULT '',
  Persontitle VARCHAR(255) NULL DEFAULT '',
  Personname VARCHAR(255) NULL DEFAULT '',
  Complaindes1 VARCHAR(255) NULL DEFAULT '',
  Complaindes2 VARCHAR(255) NULL DEFAULT '',
  Daymanage DATE NULL,
  Managecode VARCHAR(50) NULL DEFAULT '',
  Managetitle VARCHAR(255) NULL DEFAULT '',
  Managename VARCHAR(255) NULL DEFAULT '',
  Managedes VARCHAR(255) NULL DEFAULT '',
  Managestatus VARCHAR(10) NULL DEFAULT '',
  -- the contract screen's complaint grid shows this name
  Complaintdes1 VARCHAR(255) AS (Complaindes1) VIRTUAL,
  KEY ix_arcomplain_docno (Docno),
  KEY ix_arcomplain_arcarddoc (Arcarddoc)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Views: a header joined to its detail rows by document number; the screens, seek dialogs
-- and reports read them by the column names below.

CREATE OR REPLACE VIEW View_condition AS
SELECT h.Conditioncode, h.Conditiondes, h.Conditiontype, h.Conditionpaytype,
       d.Items, d.Beginquan, d.Endquan, d.Paymoney
FROM Conditionhead h INNER JOIN Conditiondetail d ON h.Conditioncode = d.Conditioncode;

CREATE OR REPLACE VIEW View_accdata AS
SELECT h.*, d.Docitems, d.Acccode, d.Accdes, d.Acctype, d.Paytype, d.Part, d.Recvmoney, d.Paymoney
FROM Accdatahead h INNER JOIN Accdatadetail d ON h.Docno = d.Docno;

CREATE OR REPLACE VIEW View_arcode AS
SELECT a.*, g.Argroupdes
FROM Arcode a INNER JOIN Argroupcode g ON a.Argroupcode = g.Argroupcode;

CREATE OR REPLACE VIEW View_arcar AS
SELECT c.*, a.Artitle, a.Arname, a.Artel
FROM Arcar c INNER JOIN Arcode a ON c.Arcode = a.Arcode;

CREATE OR REPLACE VIEW View_arcard AS
SELECT h.*, d.Items, d.Payitem, d.Dateline, d.Daypay, d.Paydoc, d.Calccarddoc, d.Paystatus,
       d.Totaltrade, d.Totaltax, d.Totalamount, d.Totalreserve, d.Totalinsure,
       d.Totalreducepercent, d.Totalreducemoney, d.Totalall, d.Totalpaymoney, d.Totalremain
FROM Arcardhead h INNER JOIN Arcarddetail d ON h.Arcarddoc = d.Arcarddoc;

CREATE OR REPLACE VIEW View_calccard AS
SELECT h.*, d.Items, d.Acccode, d.Accdes, d.Acctype, d.Paytype, d.Taxcalc, d.Meterbeginno,
       d.Meterendno, d.Usecount, d.Quan, d.Price, d.Sumprice, d.Reduceitempercent,
       d.Reduceitemmoney, d.Priceamount, d.Moneytrade, d.Moneytax, d.Amount
FROM Calccardhead h INNER JOIN Calccarddetail d ON h.Docno = d.Docno;

CREATE OR REPLACE VIEW View_calcstatus AS
SELECT h.*, d.Items, d.Acccode, d.Accdes, d.Acctype, d.Paytype, d.Taxcalc, d.Meterbeginno,
       d.Meterendno, d.Usecount, d.Quan, d.Price, d.Sumprice, d.Reduceitempercent,
       d.Reduceitemmoney, d.Priceamount, d.Moneytrade, d.Moneytax, d.Amount,
       a.Paydoc, a.Paystatus
FROM (Calccardhead h INNER JOIN Calccarddetail d ON h.Docno = d.Docno)
     INNER JOIN Arcarddetail a ON h.Arcarddoc = a.Arcarddoc AND h.Payitem = a.Payitem;

CREATE OR REPLACE VIEW View_arremain AS
SELECT h.*, d.Items, d.Acccode, d.Accdes, d.Acctype, d.Paytype, d.Taxcalc, d.Meterbeginno,
       d.Meterendno, d.Usecount, d.Quan, d.Price, d.Sumprice, d.Reduceitempercent,
       d.Reduceitemmoney, d.Priceamount, d.Moneytrade, d.Moneytax, d.Amount,
       a.Paydoc, a.Paystatus, c.Groupdoc, c.Cardstatus
FROM ((Calccardhead h INNER JOIN Calccarddetail d ON h.Docno = d.Docno)
      INNER JOIN Arcarddetail a ON h.Arcarddoc = a.Arcarddoc AND h.Payitem = a.Payitem)
     INNER JOIN Arcardhead c ON h.Arcarddoc = c.Arcarddoc;

CREATE OR REPLACE VIEW View_billing AS
SELECT h.*, d.Items, d.Acccode, d.Accdes, d.Acctype, d.Paytype, d.Taxcalc, d.Meterbeginno,
       d.Meterendno, d.Usecount, d.Quan, d.Price, d.Sumprice, d.Reduceitempercent,
       d.Reduceitemmoney, d.Priceamount, d.Moneytrade, d.Moneytax, d.Amount
FROM Billinghead h INNER JOIN Billingdetail d ON h.Docno = d.Docno;

CREATE OR REPLACE VIEW View_billingarcard AS
SELECT h.*, c.Groupdoc, c.Roomname
FROM Billinghead h INNER JOIN Arcardhead c ON h.Arcarddoc = c.Arcarddoc;

CREATE OR REPLACE VIEW View_otherpay AS
SELECT h.*, d.Items, d.Acccode, d.Accdes, d.Acctype, d.Paytype, d.Taxcalc, d.Usecount, d.Quan,
       d.Price, d.Sumprice, d.Reduceitempercent, d.Reduceitemmoney, d.Priceamount,
       d.Moneytrade, d.Moneytax, d.Amount
FROM Otherpayhead h INNER JOIN Otherpaydetail d ON h.Docno = d.Docno;

CREATE OR REPLACE VIEW View_pay AS
SELECT h.*, d.Items, d.Acccode, d.Accdes, d.Acctype, d.Paytype, d.Taxcalc, d.Usecount, d.Quan,
       d.Price, d.Sumprice, d.Reduceitempercent, d.Reduceitemmoney, d.Priceamount,
       d.Moneytrade, d.Moneytax, d.Amount
FROM Payhead h INNER JOIN Paydetail d ON h.Docno = d.Docno;

CREATE OR REPLACE VIEW View_water AS
SELECT d.*, h.Days, h.Personcode, h.Persontitle, h.Personname, h.Comments,
       r.Roomname, r.Roomtypecode, r.Floorcode, r.Buildcode
FROM (Watermeterhead h INNER JOIN Watermeterdetail d ON h.Payitem = d.Payitem)
     LEFT JOIN Roomcode r ON d.Roomcode = r.Roomcode;

CREATE OR REPLACE VIEW View_electric AS
SELECT d.*, h.Days, h.Personcode, h.Persontitle, h.Personname, h.Comments,
       r.Roomname, r.Roomtypecode, r.Floorcode, r.Buildcode
FROM (Electricmeterhead h INNER JOIN Electricmeterdetail d ON h.Payitem = d.Payitem)
     LEFT JOIN Roomcode r ON d.Roomcode = r.Roomcode;

-- First rows: what no screen inserts. The program user 001 / Admin (password admin; Frm_login
-- compares the Passwords column with what is typed), the one Company row that Frm_company
-- updates (with the values Frm_main_Load starts with), and the one Docno row of document
-- prefixes and running numbers that Frm_docno updates and the document screens count up; the
-- accounts of the fixed pay types 11-16 and 21-23 that invoice processing, the receipts and the
-- money screens look up by pay type, as Frm_acccode writes them (each one where neither its code
-- nor its pay type is taken; Frm_acccode edits them and makes no others of these pay types).

INSERT INTO Personcode (Personcode, Persontitle, Personname, Prguser, Passwords)
SELECT '001', '', 'Admin', 'Y', 'admin' FROM DUAL
WHERE NOT EXISTS (SELECT 1 FROM Personcode WHERE Personcode = '001');

INSERT INTO Company (Companyname, Companyshortname, Companybranchcode, Companyaddr1, Companyaddr2,
  Companytel, Companyfax, Companymail, Companyweb, Companytax, Settax, Taxrate, Runningdoc,
  Runningdigit, Cleartext, Seekauto, Logclear, Formcolor, Waterrate, Electricrate)
SELECT 'Sample Soft Co., Ltd.', 'SP', '', 'เลขที่ 1/1 หมู่ 1 ตำบล ตัวอย่าง',
  'อำเภอ ตัวอย่าง จังหวัดตัวอย่าง 10000', '000-000000', '000-000001', 'info@samplesoft.example',
  'http://www.samplesoft.example', '0000000000000', '1', 7, 'Y', 5, 'Y', 'Y', 15, '1', 5, 10 FROM DUAL
WHERE NOT EXISTS (SELECT 1 FROM Company);

INSERT INTO Docno (Arcoderef, Arcoderun, Apcoderef, Apcoderun, Arcarddocref, Arcarddocrun,
  Calccarddocref, Calccarddocrun, Billingdocref, Billingdocrun, Tempdocref, Tempdocrun,
  Taxdocref, Taxdocrun, Maintaindocref, Maintaindocrun, Arcomplaindocref, Arcomplaindocrun,
  Reservedocref, Reservedocrun, Insuredocref, Insuredocrun, Depositdocref, Depositdocrun,
  Paydocref, Paydocrun, Accdatadocref, Accdatadocrun, Otherpaydocref, Otherpaydocrun)
SELECT 'AR', 0, 'AP', 0, 'CT', 0, 'IV', 0, 'RE', 0, 'TM', 0, 'TX', 0, 'MT', 0, 'CP', 0,
  'RS', 0, 'IS', 0, 'DP', 0, 'PY', 0, 'AC', 0, 'OP', 0 FROM DUAL
WHERE NOT EXISTS (SELECT 1 FROM Docno);

INSERT INTO Acccode (Acccode, Accdes, Acctype, Paytype, Usecount, Paymoney, Taxcalc)
SELECT a.Acccode, a.Accdes, a.Acctype, a.Paytype, '', 0, 'Y' FROM (
  SELECT '4001' AS Acccode, 'ค่าเช่า-ส่วนกลาง' AS Accdes, '1' AS Acctype, '11' AS Paytype
  UNION ALL SELECT '4002', 'ค่าน้ำ', '1', '12'
  UNION ALL SELECT '4003', 'ค่าไฟฟ้า', '1', '13'
  UNION ALL SELECT '4004', 'รับเงินจอง', '1', '14'
  UNION ALL SELECT '4005', 'รับเงินประกัน', '1', '15'
  UNION ALL SELECT '4006', 'รับค่าเช่าล่วงหน้า', '1', '16'
  UNION ALL SELECT '5001', 'จ่ายเงินจอง', '2', '21'
  UNION ALL SELECT '5002', 'จ่ายเงินประกัน', '2', '22'
  UNION ALL SELECT '5003', 'จ่ายค่าเช่าล่วงหน้า', '2', '23') a
WHERE NOT EXISTS (SELECT 1 FROM Acccode c WHERE c.Acccode = a.Acccode OR c.Paytype = a.Paytype);
