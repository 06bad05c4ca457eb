-- Stand-in for the host's own tables (its SQL Server database) on PostgreSQL: users, rights,
-- projects, properties, objects, rooms, persons and versions, plus the SQL Server compatibility
-- piece the given SQL needs: '+' concatenates text.
CREATE FUNCTION ish_text_concat(text, text) RETURNS text AS 'SELECT $1 || $2' LANGUAGE sql IMMUTABLE;
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = ish_text_concat);

CREATE TABLE ixUser (
    ID       INTEGER PRIMARY KEY,
    NAME     VARCHAR(50) NOT NULL UNIQUE,
    FULLNAME VARCHAR(100)
);

-- Rights per user and category, optionally for a key (property, object or floor id) and what
-- starts with it. Lower GROUPLEVEL, more rights.
CREATE TABLE ixRight (
    ID         SERIAL PRIMARY KEY,
    USER_ID    INTEGER NOT NULL,
    CATEGORY   VARCHAR(100) NOT NULL,
    RKV_KEY    VARCHAR(30),
    ALLOWREAD  BOOLEAN NOT NULL,
    ALLOWWRITE BOOLEAN NOT NULL,
    GROUPLEVEL INTEGER NOT NULL
);

-- Projects: CLASSID 2 a property (RKV_KEY 123456), 3 an object (123456-789).
CREATE TABLE fmsproject (
    ID      SERIAL PRIMARY KEY,
    RKV_KEY VARCHAR(30) NOT NULL,
    NAME    VARCHAR(100),
    CLASSID INTEGER NOT NULL
);

CREATE TABLE T_LIEGENSCHAFT (
    LIEGID             VARCHAR(6) PRIMARY KEY,
    WIRTSCHAFTSKOERPER VARCHAR(100)
);

CREATE TABLE T_OBJEKT (
    LIEGID VARCHAR(6) NOT NULL,
    OBJID  VARCHAR(3) NOT NULL,
    BEZ    VARCHAR(100),
    PRIMARY KEY (LIEGID, OBJID)
);

CREATE TABLE QRR_RAUM (
    RKV_ID         VARCHAR(30) PRIMARY KEY,
    TUERSNR        VARCHAR(20),
    RAUMBUCHNUMMER VARCHAR(20)
);

CREATE TABLE T_FMS_PERSON (
    PNR      VARCHAR(20) PRIMARY KEY,
    NAME     VARCHAR(100) NOT NULL,
    VIRTUELL BOOLEAN NOT NULL DEFAULT FALSE
);

-- Versions per business area (BERID 5: cleaning) and property id.
CREATE TABLE FMVERSION (
    ID      SERIAL PRIMARY KEY,
    BERID   INTEGER NOT NULL,
    RKV_KEY VARCHAR(30) NOT NULL,
    VERSION INTEGER NOT NULL,
    NAME    VARCHAR(100),
    BESTAND BOOLEAN NOT NULL DEFAULT FALSE
);
