-- The user-maintenance database (SQLite). User groups are kept by another screen; a few are given here.
CREATE TABLE UserGroup (
    GroupCode INTEGER PRIMARY KEY,
    GroupName TEXT NOT NULL
);

CREATE TABLE UserProfile (
    UserCode INTEGER PRIMARY KEY AUTOINCREMENT,
    UserName TEXT NOT NULL UNIQUE,
    UserShortName TEXT,
    UserDesignation TEXT,
    UserEmail TEXT,
    UserPassword TEXT,
    UserMobileNo TEXT,
    GroupCode INTEGER REFERENCES UserGroup (GroupCode),
    Active BOOLEAN NOT NULL,
    EditDate DATETIME
);

INSERT INTO UserGroup (GroupCode, GroupName) VALUES (1, 'Administrators'), (2, 'Managers'), (3, 'Operators');
