-- The tables and the view the zalravio controls read and write (PostgreSQL, schema dbo).
-- bln* columns hold 0 or 1. Load stubs/sqlserver.sql first.
CREATE SCHEMA IF NOT EXISTS dbo;

CREATE TABLE dbo.tblUsers (
    sUserName varchar PRIMARY KEY,
    sFirst    varchar,
    sLast     varchar
);

CREATE TABLE dbo.tblPatient (
    autkey   serial PRIMARY KEY,
    strFirst varchar,
    strLast  varchar,
    strSSN   varchar
);

CREATE VIEW dbo.v_SelectPatient AS
    SELECT autkey, strLast || ', ' || strFirst AS PatName, strSSN AS patSSN
    FROM dbo.tblPatient;

CREATE TABLE dbo.tblDictation (
    lngDictID      serial PRIMARY KEY,
    strUserName    varchar,
    strForm        varchar,
    strNarrType    varchar,
    dteNarrDate    timestamp,
    strPatSSN      varchar,
    strQuestion    varchar,
    strFile        varchar,
    strTypedIn     text,
    lngWordCount   integer DEFAULT 0,
    lngLineCount   integer DEFAULT 0,
    blnTranscribed integer DEFAULT 0,
    blnDeleted     integer DEFAULT 0,
    blnPutToFTP    integer DEFAULT 1,
    dteDictated    timestamp DEFAULT now()
);

CREATE TABLE dbo.tblDictation_Session (
    autkey        serial PRIMARY KEY,
    strUserName   varchar,
    dteStartTime  timestamp,
    dteEndTime    timestamp,
    lngCharTotal  integer DEFAULT 0,
    lngCountType  integer DEFAULT 0,
    lngTotalLine  integer DEFAULT 0,
    lngTotalWord  integer DEFAULT 0
);

-- Column order matters: an INSERT without a column list fills the first thirteen.
CREATE TABLE dbo.tblPlaybackSettings (
    strUserName           varchar,
    lngFFRWInterval       integer,
    blnRWOnPause          integer,
    lngRWOnPauseInterval  integer,
    lngFilterType         integer,
    lngPlaybackSpeed      integer,
    strFontName           varchar,
    blnBold               integer,
    blnItalic             integer,
    intFontSize           integer,
    blnDownloadOnLoad     integer,
    intCharsPerLine       integer,
    dteEarliestDictation  timestamp,
    blnINISynched         integer DEFAULT 0,
    blnAutoCapitalization integer DEFAULT 0
);

-- Column order matters: an INSERT without a column list gives the first five.
CREATE TABLE dbo.tblPedalAssignments (
    strUserName        varchar,
    lngAssignmentType  integer,
    lngLeftButtonKey   integer,
    lngCenterButtonKey integer,
    lngRightButtonKey  integer,
    lngPedalAssignID   serial PRIMARY KEY
);

CREATE TABLE dbo.tblNarrType (
    lngNarrTypeID   serial PRIMARY KEY,
    strNarrType     varchar,
    strNarrTypeDesc varchar,
    blnAllowDict    integer DEFAULT 1
);

CREATE TABLE dbo.tblNarr_Form (
    lngFormID     serial PRIMARY KEY,
    lngNarrTypeID integer,
    strNarrForm   varchar
);

CREATE TABLE dbo.tblStage (
    lngStageID          serial PRIMARY KEY,
    strStageStatus      varchar,
    strStagePatTreatNum varchar,
    strStagePatSSN      varchar
);

CREATE TABLE dbo.tblNarr_Plan (
    lngPlanID                serial PRIMARY KEY,
    lngNarrTypeID            integer,
    lngFormID                integer,
    lngStageID               integer,
    blnTranscriptionFinished integer DEFAULT 0
);

CREATE TABLE dbo.tblNarr_Plan_Detail (
    lngPlanID   integer,
    lngDictID   integer,
    blnDictated integer DEFAULT 0
);

CREATE TABLE dbo.tblNarr_Plan_Detail_Archived (
    lngPlanID   integer,
    lngDictID   integer,
    blnDictated integer DEFAULT 0
);
