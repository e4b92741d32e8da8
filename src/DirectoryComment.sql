-- DirectoryComment.db: servers, their start directories, remedies and the comments on FTP entries.
CREATE TABLE M_Server (
    ServerCode  INTEGER PRIMARY KEY,
    ServerName  TEXT,
    IpAddress   TEXT,
    UserID      TEXT,
    Password    TEXT
);
CREATE TABLE M_Directory (
    ServerCode    INTEGER,
    DirectoryCode INTEGER,
    DirectoryName TEXT,
    PRIMARY KEY (ServerCode, DirectoryCode)
);
CREATE TABLE M_Cope (
    CopeCode INTEGER PRIMARY KEY,
    CopeName TEXT
);
CREATE TABLE DirectoryComment (
    ServerCode    INTEGER,
    DirectoryName TEXT,
    Directory     TEXT,
    PathName      TEXT,
    ObjectType    TEXT,
    CopeCode      INTEGER,
    Comment       TEXT,
    PRIMARY KEY (ServerCode, DirectoryName, Directory, PathName)
);
-- Code 0 is "no remedy": frmComment lists it first, and choosing it removes the comment.
INSERT INTO M_Cope VALUES (0, 'なし');
