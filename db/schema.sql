-- Schema of the shop database as the XPO stand-in (stubs/DevExpress.Xpo) maps the classes of
-- stubs/Caltevex: table = class name, column = property name (quoted, case kept), key "gid",
-- a reference property = a uuid column holding the referenced row's "gid".

CREATE TABLE "staff" (
    "gid" uuid PRIMARY KEY,
    "sCode" text,
    "passWord" text
);

CREATE TABLE "taglia" (
    "gid" uuid PRIMARY KEY,
    "descrizione" text
);

CREATE TABLE "colore" (
    "gid" uuid PRIMARY KEY,
    "descrizione" text
);

CREATE TABLE "coppa" (
    "gid" uuid PRIMARY KEY,
    "descrizione" text
);

CREATE TABLE "famiglia" (
    "gid" uuid PRIMARY KEY
);

CREATE TABLE "articolo" (
    "gid" uuid PRIMARY KEY,
    "idArticolo" text,
    "descrizione" text,
    "desEstesa" text,
    "esistenza" numeric,
    "listinoVenditaIvato" numeric,
    "prezzoAcquisto" numeric,
    "imgFileName" text,
    "tImg" bytea,
    "taglia" uuid,
    "colore" uuid,
    "coppa" uuid,
    "famiglia" uuid
);

CREATE TABLE "cab" (
    "gid" uuid PRIMARY KEY,
    "bCode" text,
    "idArticolo" uuid
);

CREATE TABLE "sessioneLettura" (
    "gid" uuid PRIMARY KEY,
    "descrizione" text,
    "dataCreazione" timestamp,
    "dataUltimaModifica" timestamp,
    "ute" uuid
);

CREATE TABLE "lettura" (
    "gid" uuid PRIMARY KEY,
    "bCode" text,
    "idArticolo" text,
    "gidArticolo" uuid,
    "descrizione" text,
    "qta" numeric,
    "dataCreazione" timestamp,
    "dataUltimaModifica" timestamp,
    "articolo" uuid,
    "sessioneLettura" uuid
);

CREATE TABLE "cliente_registrazione" (
    "gid" uuid PRIMARY KEY,
    "descrizione" text,
    "nome" text,
    "dataNascita" timestamp,
    "email" text,
    "cellulare" text,
    "firma" bytea,
    "emailOK" boolean,
    "mobileOK" boolean,
    "cliente" uuid,
    "importato" boolean,
    "dataCreazione" timestamp,
    "dataUltimaModifica" timestamp
);

CREATE TABLE "webOrdine" (
    "gid" uuid PRIMARY KEY,
    "id" integer,
    "stato" integer,
    "elabDDT" text,
    "dataCreazione" timestamp,
    "totaleIvato" numeric,
    "nome" text,
    "cognome" text,
    "city" text
);

CREATE TABLE "webOrdineRig" (
    "gid" uuid PRIMARY KEY,
    "sku" text,
    "descrizione" text,
    "qta" numeric,
    "idArticolo" uuid,
    "webOrdine" uuid
);
