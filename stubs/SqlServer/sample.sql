-- Sample database for the SQL Server stand-in (MariaDB), and the login sa that FieldFinder uses.
-- start.sh loads it afresh on every start.
DROP DATABASE IF EXISTS SampleShop;
CREATE DATABASE SampleShop;
USE SampleShop;

CREATE TABLE Customers (
  CustomerId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CustomerName VARCHAR(50) NOT NULL,
  City VARCHAR(40) NULL,
  CreditLimit DECIMAL(10,2) NULL,
  CreatedOn DATETIME NOT NULL
);

CREATE TABLE Products (
  ProductId INT NOT NULL PRIMARY KEY,
  ProductName VARCHAR(60) NOT NULL,
  Price DECIMAL(10,2) NOT NULL,
  Notes TEXT NULL
);

CREATE TABLE Orders (
  OrderId INT NOT NULL,
  LineNo INT NOT NULL,
  CustomerId INT NOT NULL,
  ProductId INT NOT NULL,
  Quantity INT NOT NULL,
  Comment VARCHAR(200) NULL,
  CONSTRAINT PK_Orders PRIMARY KEY (OrderId, LineNo)
);

INSERT INTO Customers VALUES
  (1, 'Alice Baker', 'Leeds', 1500.00, '2024-01-15 09:30:00'),
  (2, 'Bruno Costa', 'Porto', 250.50, '2024-03-02 14:00:00'),
  (3, 'Chen Wei', 'Shanghai', NULL, '2024-06-20 08:15:00');

INSERT INTO Products VALUES
  (10, 'Blue Teapot', 19.99, 'Glazed stoneware'),
  (11, 'Green Mug', 7.50, 'Holds 350 ml,\n"dishwasher safe"'),
  (12, 'Tea Towel', 4.25, 'Cotton, printed with a teapot');

INSERT INTO Orders VALUES
  (100, 1, 1, 10, 2, 'Gift wrap please'),
  (100, 2, 1, 12, 1, 'For Mr O''Brien'),
  (101, 1, 3, 11, 4, 'Leave at the door');

CREATE VIEW vCustomerOrders AS
  SELECT c.CustomerName, o.OrderId, p.ProductName, o.Quantity
  FROM Orders o JOIN Customers c ON c.CustomerId = o.CustomerId JOIN Products p ON p.ProductId = o.ProductId;

DELIMITER //
CREATE PROCEDURE usp_CustomerOrderCount(IN CustomerId INT, OUT OrderCount INT)
BEGIN
  SELECT COUNT(*) INTO OrderCount FROM Orders o WHERE o.CustomerId = CustomerId;
END //
CREATE FUNCTION fn_CustomerCity(Id INT) RETURNS VARCHAR(40)
  READS SQL DATA
BEGIN
  RETURN (SELECT City FROM Customers WHERE CustomerId = Id);
END //
DELIMITER ;

CREATE USER IF NOT EXISTS 'sa'@'localhost' IDENTIFIED BY 'FieldFinder1';
CREATE USER IF NOT EXISTS 'sa'@'127.0.0.1' IDENTIFIED BY 'FieldFinder1';
GRANT ALL PRIVILEGES ON SampleShop.* TO 'sa'@'localhost';
GRANT ALL PRIVILEGES ON SampleShop.* TO 'sa'@'127.0.0.1';
-- INFORMATION_SCHEMA.ROUTINES shows a routine's definition to those who may read mysql.proc.
GRANT SELECT ON mysql.proc TO 'sa'@'localhost';
GRANT SELECT ON mysql.proc TO 'sa'@'127.0.0.1';
FLUSH PRIVILEGES;
