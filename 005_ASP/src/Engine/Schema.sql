-- The one schema of the site's SQLite database, applied by TicketDesk.Engine.Database.EnsureCreated
-- when the database file is new.

-- Tickets and what hangs on them.
CREATE TABLE Tickets (
    TicketId INTEGER PRIMARY KEY AUTOINCREMENT,
    Title TEXT NOT NULL,
    Details TEXT NOT NULL,
    Type TEXT,
    Category TEXT,
    Priority TEXT,
    CurrentStatus TEXT NOT NULL,
    Owner TEXT NOT NULL,
    AssignedTo TEXT,
    CreatedBy TEXT NOT NULL,
    CreatedDate DATETIME NOT NULL,
    LastUpdateBy TEXT NOT NULL,
    LastUpdateDate DATETIME NOT NULL,
    TagList TEXT
);

-- The history of a ticket: who did what when, with the comment.
CREATE TABLE TicketComments (
    CommentId INTEGER PRIMARY KEY AUTOINCREMENT,
    TicketId INTEGER NOT NULL REFERENCES Tickets (TicketId),
    CommentedBy TEXT NOT NULL,
    CommentedDate DATETIME NOT NULL,
    CommentEvent TEXT,
    Comment TEXT
);

CREATE TABLE TicketAttachments (
    FileId INTEGER PRIMARY KEY AUTOINCREMENT,
    TicketId INTEGER NOT NULL REFERENCES Tickets (TicketId),
    FileName TEXT NOT NULL,
    FileSize INTEGER NOT NULL,
    FileType TEXT,
    UploadedBy TEXT NOT NULL,
    UploadedDate DATETIME NOT NULL,
    FileContents BLOB
);

CREATE TABLE TicketTags (
    TicketTagId INTEGER PRIMARY KEY AUTOINCREMENT,
    TicketId INTEGER NOT NULL REFERENCES Tickets (TicketId),
    TagName TEXT NOT NULL
);

-- The three setting lists.
CREATE TABLE Priorities (Name TEXT PRIMARY KEY, SortOrder INTEGER NOT NULL);
CREATE TABLE Categories (Name TEXT PRIMARY KEY, SortOrder INTEGER NOT NULL);
CREATE TABLE TicketTypes (Name TEXT PRIMARY KEY, SortOrder INTEGER NOT NULL);

INSERT INTO Priorities (Name, SortOrder) VALUES ('High', 1), ('Medium', 2), ('Low', 3);
INSERT INTO Categories (Name, SortOrder) VALUES ('Hardware', 1), ('Software', 2), ('Network', 3);
INSERT INTO TicketTypes (Name, SortOrder) VALUES ('Problem', 1), ('Question', 2), ('Request', 3);

-- The tables of Mono's SqliteMembershipProvider and SqliteRoleProvider, with every column their
-- SQL names.
CREATE TABLE Users (
    pId UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    Username TEXT NOT NULL,
    ApplicationName TEXT NOT NULL,
    Email TEXT,
    Comment TEXT,
    Password TEXT NOT NULL,
    PasswordQuestion TEXT,
    PasswordAnswer TEXT,
    IsApproved BOOLEAN,
    LastActivityDate DATETIME,
    LastLoginDate DATETIME,
    LastPasswordChangedDate DATETIME,
    CreationDate DATETIME,
    IsLockedOut BOOLEAN,
    LastLockedOutDate DATETIME,
    FailedPasswordAttemptCount INTEGER,
    FailedPasswordAttemptWindowStart DATETIME,
    FailedPasswordAnswerAttemptCount INTEGER,
    FailedPasswordAnswerAttemptWindowStart DATETIME,
    UNIQUE (Username, ApplicationName)
);

CREATE TABLE Roles (
    Rolename TEXT NOT NULL,
    ApplicationName TEXT NOT NULL,
    PRIMARY KEY (Rolename, ApplicationName)
);

CREATE TABLE UsersInRoles (
    Username TEXT NOT NULL,
    Rolename TEXT NOT NULL,
    ApplicationName TEXT NOT NULL,
    PRIMARY KEY (Username, Rolename, ApplicationName)
);

-- The values of TicketDesk.Engine.SqliteProfileProvider (Mono's SqliteProfileProvider cannot
-- save on SQLite), as invariant text.
CREATE TABLE ProfileValues (
    Username TEXT NOT NULL,
    Name TEXT NOT NULL,
    Value TEXT,
    PRIMARY KEY (Username, Name)
);
