CREATE TABLE PasswordLists (
    PasswordListID serial PRIMARY KEY,
    PasswordList text NOT NULL,
    TreePath text NOT NULL
);

CREATE TABLE Passwords (
    PasswordID serial PRIMARY KEY,
    PasswordListID integer NOT NULL REFERENCES PasswordLists
);

CREATE TABLE FeaturesAccess (
    UserID text NOT NULL,
    Feature text NOT NULL,
    PRIMARY KEY (UserID, Feature)
);
