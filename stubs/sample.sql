-- A few sample rows for trying the program by hand; rows already there are kept.
USE PriteVik;
INSERT IGNORE INTO CustomerTypes (CustomerTypeID, Description) VALUES (1, 'County'), (2, 'City'), (3, 'Reseller');
INSERT IGNORE INTO Modules (ModuleID, ModuleName) VALUES (1, 'Recording'), (2, 'Indexing'), (3, 'Imaging'), (4, 'Cashiering');
INSERT IGNORE INTO Products (ProductID, Name) VALUES (1, 'Scanner Plug-in'), (2, 'Export Plug-in'), (3, 'Audit Plug-in');
INSERT IGNORE INTO ProductVersions (ID, ProductID, Version, VersionNumber, Active, Testing) VALUES
    (1, 1, '1.0', 10, 0, 0), (2, 1, '2.0', 20, 1, 0), (3, 1, '3.0 beta', 30, 1, 1), (4, 2, '5.1', 51, 1, 0);
INSERT IGNORE INTO Customers (CustomerID, CustomerName, CustomerKey, HardwareKey, CustomerState, CustomerTypeID, FTPInstallFolder, UpdatePath) VALUES
    (1, 'Adams County', 'ADAMS', 'A1B2C3D4', 'CO', 1, 'adams', '/tmp'),
    (2, 'Baker City', 'BAKER', '', 'MT', 2, 'baker', '/tmp'),
    (3, 'Cole Resale', 'COLE', '', 'TX', 3, '', '');
INSERT IGNORE INTO CustomerModules (CustomerID, ModuleID, Expiration, Users) VALUES
    (1, 1, '12/31/2027', '5'), (1, 3, '6/30/2027', '2'), (2, 2, '1/31/2028', '10');
INSERT IGNORE INTO CustomerProducts (ID, CustomerID, ProductID, CurrentVersionID, ChangeDateTime) VALUES
    (1, 1, 1, 2, '2026-03-14 09:05:00'), (2, 2, 1, 1, '2026-05-02 14:30:00');
INSERT IGNORE INTO CountyServerInfo (Id, CountyId, ServerName, LastRunDateTime) VALUES
    (1, 1, 'ADAMS-SQL', '2026-03-14 09:05:00'), (2, 1, 'ADAMS-APP', '2026-03-15 17:40:00');
INSERT IGNORE INTO CountyWorkstationDetail (Id, CountyId, WorkstationName, FirstRunDateTime, LastRunDateTime) VALUES
    (1, 1, 'CLERK-01', '2025-01-10 08:00:00', '2026-03-14 09:05:00'),
    (2, 1, 'CLERK-02', '2025-02-11 08:30:00', '2026-03-14 10:15:00'),
    (3, 1, 'RECORDER-01', '2025-03-12 09:00:00', '2026-03-13 16:45:00'),
    (4, 2, 'DESK-01', '2025-04-01 07:45:00', '2026-04-01 12:00:00');
