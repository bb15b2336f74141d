-- Project data file (projdata.dat) of the Daily Readings program: version information, Bible list, daily reading guide, licence and file data.
CREATE TABLE Information (ID INTEGER PRIMARY KEY, Name TEXT, Version TEXT, VersionDate DATETIME, Copyright TEXT);
INSERT INTO Information VALUES (1, 'Daily Readings Project Data', '1.0', '2026-11-01 00:00:00', 'Reading references from the Catholic lectionary. Program and data files are distributed under the End-User License Agreement.');
CREATE TABLE BibleList (ID INTEGER PRIMARY KEY, Code TEXT, NameAbbrev TEXT, NameComplete TEXT, Edition TEXT, Filename TEXT);
INSERT INTO BibleList VALUES (1, 'DRA', 'DRA', 'Douay-Rheims Bible', '', 'DRA.dat');
INSERT INTO BibleList VALUES (2, 'CONF', 'CONF', 'The Holy Bible Confraternity Edition', '', 'CONF.dat');
INSERT INTO BibleList VALUES (3, 'JB', 'JB', 'Jerusalem Bible', '', 'JB.dat');
INSERT INTO BibleList VALUES (4, 'NJB', 'NJB', 'New Jerusalem Bible', '', 'NJB.dat');
INSERT INTO BibleList VALUES (5, 'NAB', 'NAB', 'New American Bible', '', 'NAB.dat');
INSERT INTO BibleList VALUES (6, 'CCB', 'CCB', 'Christian Community Bible', '', 'CCB.dat');
INSERT INTO BibleList VALUES (7, 'NAV', 'NAV', 'Navarre Bible', '', 'NAV.dat');
INSERT INTO BibleList VALUES (8, 'GNB', 'GNB', 'Good News Bible Today''s English Version', '', 'GNB.dat');
INSERT INTO BibleList VALUES (9, 'RSVCE', 'RSVCE', 'Revised Standard Version', 'Catholic Edition', 'RSVCE.dat');
INSERT INTO BibleList VALUES (10, 'NRSVCE', 'NRSVCE', 'New Revised Standard Version', 'Catholic Edition', 'NRSVCE.dat');
INSERT INTO BibleList VALUES (11, 'NRSVA', 'NRSVA', 'New Revised Standard Version', 'Standard Edition with Deuterocanonical', 'NRSVA.dat');
INSERT INTO BibleList VALUES (12, 'RES12', 'RES12', '(Reserved)', '', 'RES12.dat');
INSERT INTO BibleList VALUES (13, 'KJV', 'KJV', 'King James Version', '', 'KJV.dat');
INSERT INTO BibleList VALUES (14, 'NKJV', 'NKJV', 'New King James Version', '', 'NKJV.dat');
INSERT INTO BibleList VALUES (15, 'ASB', 'ASB', 'American Standard Bible', '', 'ASB.dat');
INSERT INTO BibleList VALUES (16, 'NASB', 'NASB', 'New American Standard Bible', '', 'NASB.dat');
INSERT INTO BibleList VALUES (17, 'NIV', 'NIV', 'New International Version', '', 'NIV.dat');
INSERT INTO BibleList VALUES (18, 'RSV', 'RSV', 'Revised Standard Version', 'Standard Edition', 'RSV.dat');
INSERT INTO BibleList VALUES (19, 'NRSV', 'NRSV', 'New Revised Standard Version', 'Standard Edition without Deuterocanonical', 'NRSV.dat');
INSERT INTO BibleList VALUES (20, 'CB', 'CB', 'New Revised Standard Version', 'The Common Bible', 'CB.dat');
CREATE TABLE DailyGuide (ID INTEGER PRIMARY KEY, Date DATETIME, DayEvent TEXT, VLFR TEXT, VLPR TEXT, VLSR TEXT, VLGR TEXT);
INSERT INTO DailyGuide VALUES (1, '2026-12-12 00:00:00', 'Saturday of the Second Week of Advent', 'Sirach 48:1-4, 9-11', 'Psalms 80:2-3, 15-16, 18-19', '', 'Matthew 17:9, 10-13');
INSERT INTO DailyGuide VALUES (2, '2026-12-13 00:00:00', 'Third Sunday of Advent', 'Isaiah 61:1-2, 10-11', 'Luke 1:46-48, 49-50, 53-54', '1 Thessalonians 5:16-24', 'John 1:6-8, 19-28');
INSERT INTO DailyGuide VALUES (3, '2026-12-14 00:00:00', 'Saint John of the Cross, Priest and Doctor of the Church', 'Numbers 24:2-7, 15-17', 'Psalms 25:4-5, 6, 7, 8-9', '', 'Matthew 21:23-27');
INSERT INTO DailyGuide VALUES (4, '2026-12-15 00:00:00', 'Tuesday of the Third Week of Advent', 'Zephaniah 3:1-2, 9-13', 'Psalms 34:2-3, 6-7, 17-18, 19, 23', '', 'Matthew 21:28-32');
INSERT INTO DailyGuide VALUES (5, '2026-12-16 00:00:00', 'Wednesday of the Third Week of Advent', 'Isaiah 45:6-8, 18, 21-25', 'Psalms 85:9-10, 11-12, 13-14', '', 'Luke 7:18-23');
INSERT INTO DailyGuide VALUES (6, '2026-12-17 00:00:00', 'Advent Weekday, December 17', 'Genesis 49:2, 8-10', 'Psalms 72:1-2, 3-4, 7-8, 17', '', 'Matthew 1:1-17');
INSERT INTO DailyGuide VALUES (7, '2026-12-18 00:00:00', 'Advent Weekday, December 18', 'Jeremiah 23:5-8', 'Psalms 72:1-2, 12-13, 18-19', '', 'Matthew 1:18-25');
INSERT INTO DailyGuide VALUES (8, '2026-12-19 00:00:00', 'Advent Weekday, December 19', 'Judges 13:2-7, 24-25', 'Psalms 71:3-4, 5-6, 16-17', '', 'Luke 1:5-25');
INSERT INTO DailyGuide VALUES (9, '2026-12-20 00:00:00', 'Fourth Sunday of Advent', '2 Samuel 7:1-5, 8-12, 14, 16', 'Psalms 89:2-3, 4-5, 27, 29', 'Romans 16:25-27', 'Luke 1:26-38');
INSERT INTO DailyGuide VALUES (10, '2026-12-21 00:00:00', 'Advent Weekday, December 21; Saint Peter Canisius, Priest and Doctor of the Church', 'Zephaniah 3:14-18', 'Psalms 33:2-3, 11-12, 20-21', '', 'Luke 1:39-45');
INSERT INTO DailyGuide VALUES (11, '2026-12-22 00:00:00', 'Advent Weekday, December 22', '1 Samuel 1:24-28', '1 Samuel 2:1, 4-5, 6-7, 8', '', 'Luke 1:46-56');
INSERT INTO DailyGuide VALUES (12, '2026-12-23 00:00:00', 'Advent Weekday, December 23; Saint John of Kanty, Priest', 'Malachi 3:1-4; 4:5-6', 'Psalms 25:4-5, 8-9, 10, 14', '', 'Luke 1:57-66');
INSERT INTO DailyGuide VALUES (13, '2026-12-24 00:00:00', 'Advent Weekday, December 24 (Mass in the Morning)', '2 Samuel 7:1-5, 8-12, 14, 16', 'Psalms 89:2-3, 4-5, 27, 29', '', 'Luke 1:67-79');
INSERT INTO DailyGuide VALUES (14, '2026-12-25 00:00:00', 'The Nativity of the Lord (Christmas), Mass during the Day', 'Isaiah 52:7-10', 'Psalms 98:1, 2-3, 3-4, 5-6', 'Hebrews 1:1-6', 'John 1:1-5, 9-14');
INSERT INTO DailyGuide VALUES (15, '2026-12-26 00:00:00', 'Saint Stephen, the First Martyr', 'Acts 6:8-10; 7:54-59', 'Psalms 31:3-4, 6, 8, 16-17', '', 'Matthew 10:17-22');
INSERT INTO DailyGuide VALUES (16, '2026-12-27 00:00:00', 'The Holy Family of Jesus, Mary and Joseph', 'Genesis 15:1-6; 21:1-3', 'Psalms 105:1-2, 3-4, 5-6, 8-9', 'Hebrews 11:8, 11-12, 17-19', 'Luke 2:22, 39-40');
INSERT INTO DailyGuide VALUES (17, '2026-12-28 00:00:00', 'The Holy Innocents, Martyrs', '1 John 1:5-2:2', 'Psalms 124:2-3, 4-5, 7-8', '', 'Matthew 2:13-18');
CREATE TABLE EULA (ID INTEGER PRIMARY KEY, Description TEXT, Version TEXT, LicenseText TEXT);
INSERT INTO EULA VALUES (1, 'End-User License Agreement', '1.0', 'Daily Readings - End-User License Agreement

1. You may install and use this software and its data files on any number of computers, and you may copy and give them to others free of charge, provided that they are passed on unchanged and with this agreement.

2. You may not sell this software or its data files, nor include them in a product that is sold.

3. The Bible texts included (Douay-Rheims, King James Version) are in the public domain. The daily reading guide lists the references of the readings only.

4. This software is provided "as is", without warranty of any kind. The authors are not liable for any damage arising from its use.

By installing or using this software you accept this agreement.');
CREATE TABLE FileData (FileName TEXT PRIMARY KEY, DisplayName TEXT, Version TEXT, FileType TEXT, Checksum INTEGER);
INSERT INTO FileData VALUES ('hbproj.exe', 'Daily Readings program', '1.0', 'program', 0);
INSERT INTO FileData VALUES ('projdata.dat', 'Daily Readings project data', '1.0', 'data', 0);
INSERT INTO FileData VALUES ('settings.dat', 'Daily Readings settings', '1.0', 'data', 0);
INSERT INTO FileData VALUES ('helprdgs.chm', 'Daily Readings help', '1.0', 'help', 0);
INSERT INTO FileData VALUES ('helpproj.chm', 'Project help', '1.0', 'help', 0);
INSERT INTO FileData VALUES ('psupport.chm', 'Product support help', '1.0', 'help', 0);
INSERT INTO FileData VALUES ('hbproj.ico', 'Program icon', '1.0', 'icon', 0);
INSERT INTO FileData VALUES ('reading.ico', 'Reading icon', '1.0', 'icon', 0);
INSERT INTO FileData VALUES ('DRA.dat', 'Douay-Rheims Bible', '1.0', 'bible', 0);
INSERT INTO FileData VALUES ('KJV.dat', 'King James Version', '1.0', 'bible', 0);
