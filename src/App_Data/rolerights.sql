-- The RoleRights page's database: its tables and a small sample. Load it into an empty database.

CREATE TABLE tblCompany (
    CompanyID INT NOT NULL PRIMARY KEY,
    CompanyTitle VARCHAR(100) NOT NULL
);

CREATE TABLE tblRole (
    RoleID BIGINT NOT NULL PRIMARY KEY,
    RoleTitle VARCHAR(100) NOT NULL,
    CompanyID INT NOT NULL REFERENCES tblCompany (CompanyID)
);

-- An object under the parent 0 is a category.
CREATE TABLE tblCompanyObject (
    ObjectID BIGINT NOT NULL PRIMARY KEY,
    ObjectTitle VARCHAR(100) NOT NULL,
    ParentObjectID BIGINT NOT NULL,
    CompanyID INT NOT NULL REFERENCES tblCompany (CompanyID)
);

CREATE TABLE tblActionType (
    ActionTypeID INT NOT NULL PRIMARY KEY,
    ActionTypeTitle VARCHAR(100) NOT NULL
);

-- The actions that each object offers.
CREATE TABLE tblObjectActionType (
    ObjectID BIGINT NOT NULL REFERENCES tblCompanyObject (ObjectID),
    ActionTypeID INT NOT NULL REFERENCES tblActionType (ActionTypeID),
    PRIMARY KEY (ObjectID, ActionTypeID)
);

-- The saved rights: a role may take an action on an object of its company.
CREATE TABLE tblUserRights (
    RoleID BIGINT NOT NULL REFERENCES tblRole (RoleID),
    ObjectID BIGINT NOT NULL REFERENCES tblCompanyObject (ObjectID),
    ActionTypeID INT NOT NULL REFERENCES tblActionType (ActionTypeID),
    IsInclude BIT(1) NOT NULL,
    CompanyID INT NOT NULL REFERENCES tblCompany (CompanyID),
    PRIMARY KEY (RoleID, ObjectID, ActionTypeID, CompanyID)
);

INSERT INTO tblCompany VALUES (1, 'Harbour Foods'), (2, 'Summit Tools');

INSERT INTO tblRole VALUES (1, 'Manager', 1), (2, 'Clerk', 1), (3, 'Owner', 2), (4, 'Cashier', 2);

INSERT INTO tblCompanyObject VALUES
    (10, 'Masters', 0, 1), (11, 'Customers', 10, 1), (12, 'Products', 10, 1),
    (20, 'Reports', 0, 1), (21, 'Sales Report', 20, 1),
    (30, 'Billing', 0, 2), (31, 'Invoices', 30, 2), (32, 'Receipts', 30, 2);

INSERT INTO tblActionType VALUES (1, 'View'), (2, 'Add'), (3, 'Edit'), (4, 'Delete'), (5, 'Print');

INSERT INTO tblObjectActionType VALUES
    (11, 1), (11, 2), (11, 3), (11, 4), (12, 1), (12, 2), (12, 3), (21, 1), (21, 5),
    (31, 1), (31, 2), (31, 5), (32, 1), (32, 2);

INSERT INTO tblUserRights VALUES (1, 11, 1, 1, 1), (2, 21, 1, 1, 1);
