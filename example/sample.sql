-- A tiny sample for the example: three users, three patients, narrative types and forms, five
-- dictations of jdoe and asmith (one already transcribed) and one narrative plan.
SET search_path = dbo, public;

INSERT INTO tblUsers (sUserName, sFirst, sLast) VALUES
    ('jdoe',   'John', 'Doe'),
    ('asmith', 'Anna', 'Smith'),
    ('bwhite', 'Bob',  'White');

INSERT INTO tblPatient (strFirst, strLast, strSSN) VALUES
    ('Alice', 'Brown', '111-22-3333'),
    ('Carl',  'Green', '222-33-4444'),
    ('Dana',  'Black', '333-44-5555');

INSERT INTO tblNarrType (strNarrType, strNarrTypeDesc, blnAllowDict) VALUES
    ('CONSULT',  'Consultation',  1),
    ('PROGRESS', 'Progress Note', 1),
    ('OLDNOTE',  'Retired Note',  0);

INSERT INTO tblNarr_Form (lngNarrTypeID, strNarrForm) VALUES
    ((SELECT lngNarrTypeID FROM tblNarrType WHERE strNarrType = 'CONSULT'),  'Initial Consultation'),
    ((SELECT lngNarrTypeID FROM tblNarrType WHERE strNarrType = 'CONSULT'),  'Follow-up Consultation'),
    ((SELECT lngNarrTypeID FROM tblNarrType WHERE strNarrType = 'PROGRESS'), 'Daily Progress');

INSERT INTO tblDictation (strUserName, strForm, strNarrType, dteNarrDate, strPatSSN, strQuestion,
                          strFile, strTypedIn, lngWordCount, lngLineCount, blnTranscribed, blnPutToFTP) VALUES
    ('jdoe',   'Initial Consultation',   'CONSULT',  '2024-03-01 09:00', '111-22-3333', 'History and findings', 'dict1.wav', NULL, 0, 0, 0, 1),
    ('jdoe',   'Daily Progress',         'PROGRESS', '2024-03-02 10:30', '222-33-4444', 'Progress today',       'dict2.wav', NULL, 0, 0, 0, 1),
    ('asmith', 'Initial Consultation',   'CONSULT',  '2024-03-03 14:15', '333-44-5555', 'Referral reason',      'dict3.wav', NULL, 0, 0, 0, 1),
    ('asmith', 'Daily Progress',         'PROGRESS', '2024-03-04 08:45', '111-22-3333', 'Overnight events',     'dict4.wav', 'Patient is stable.', 3, 1, 1, 1),
    ('jdoe',   'Follow-up Consultation', 'CONSULT',  '2024-03-05 16:00', '222-33-4444', 'Response to treatment', 'dict5.wav', NULL, 0, 0, 0, 1);

INSERT INTO tblStage (strStageStatus, strStagePatTreatNum, strStagePatSSN) VALUES
    ('A', 'T-1001', '111-22-3333');

-- The plan of the two initial consultations (dict1.wav and dict3.wav).
INSERT INTO tblNarr_Plan (lngNarrTypeID, lngFormID, lngStageID)
    SELECT f.lngNarrTypeID, f.lngFormID, (SELECT lngStageID FROM tblStage WHERE strStagePatTreatNum = 'T-1001')
    FROM tblNarr_Form f
    WHERE f.strNarrForm = 'Initial Consultation';

INSERT INTO tblNarr_Plan_Detail (lngPlanID, lngDictID, blnDictated)
    SELECT p.lngPlanID, d.lngDictID, 1
    FROM tblNarr_Plan p
    JOIN tblNarr_Form f ON f.lngFormID = p.lngFormID
    JOIN tblDictation d ON d.strForm = f.strNarrForm
    WHERE f.strNarrForm = 'Initial Consultation';
