-- The PriteVik database on MariaDB, standing in for SQL Server. Safe to run again: it creates
-- only what is missing. Expiration and Users are text, as the customer dialog sends them.
CREATE DATABASE IF NOT EXISTS PriteVik;
USE PriteVik;

CREATE TABLE IF NOT EXISTS CustomerTypes (
    CustomerTypeID INT AUTO_INCREMENT PRIMARY KEY,
    Description VARCHAR(50) NOT NULL
);

CREATE TABLE IF NOT EXISTS Customers (
    CustomerID INT AUTO_INCREMENT PRIMARY KEY,
    CustomerName VARCHAR(50) NOT NULL,
    CustomerKey VARCHAR(10) NOT NULL,
    HardwareKey VARCHAR(8) NULL,
    CustomerState VARCHAR(2) NULL,
    CustomerTypeID INT NULL,
    FTPInstallFolder VARCHAR(50) NULL,
    UpdatePath VARCHAR(512) NULL
);

CREATE TABLE IF NOT EXISTS Modules (
    ModuleID INT AUTO_INCREMENT PRIMARY KEY,
    ModuleName VARCHAR(50) NOT NULL
);

CREATE TABLE IF NOT EXISTS CustomerModules (
    CustomerID INT NOT NULL,
    ModuleID INT NOT NULL,
    Expiration VARCHAR(30) NULL,
    Users VARCHAR(10) NULL,
    PRIMARY KEY (CustomerID, ModuleID)
);

CREATE TABLE IF NOT EXISTS Products (
    ProductID INT AUTO_INCREMENT PRIMARY KEY,
    Name VARCHAR(50) NOT NULL
);

CREATE TABLE IF NOT EXISTS ProductVersions (
    ID INT AUTO_INCREMENT PRIMARY KEY,
    ProductID INT NOT NULL,
    Version VARCHAR(20) NOT NULL,
    VersionNumber INT NOT NULL,
    Active TINYINT NOT NULL DEFAULT 1,
    Testing TINYINT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS CustomerProducts (
    ID INT AUTO_INCREMENT PRIMARY KEY,
    CustomerID INT NOT NULL,
    ProductID INT NOT NULL,
    CurrentVersionID INT NULL,
    ChangeDateTime DATETIME NULL
);

CREATE TABLE IF NOT EXISTS CountyServerInfo (
    Id INT AUTO_INCREMENT PRIMARY KEY,
    CountyId INT NOT NULL,
    ServerName VARCHAR(50) NOT NULL,
    LastRunDateTime DATETIME NOT NULL
);

CREATE TABLE IF NOT EXISTS CountyWorkstationDetail (
    Id INT AUTO_INCREMENT PRIMARY KEY,
    CountyId INT NOT NULL,
    WorkstationName VARCHAR(50) NOT NULL,
    FirstRunDateTime DATETIME NOT NULL,
    LastRunDateTime DATETIME NOT NULL
);

-- SQL Server's GETDATE(), which the customer dialog uses for ChangeDateTime.
CREATE FUNCTION IF NOT EXISTS GETDATE() RETURNS DATETIME NOT DETERMINISTIC RETURN NOW();
