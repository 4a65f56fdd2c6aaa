-- The page's database (AlvovanConnectionString), the bank head office's (BankHoConnectionString)
-- and one for each branch that b_ApplicationConfig names, with a few rows each.
CREATE DATABASE IF NOT EXISTS alvovan;
CREATE DATABASE IF NOT EXISTS bankho;
CREATE DATABASE IF NOT EXISTS branch1;
CREATE DATABASE IF NOT EXISTS branch2;

CREATE TABLE IF NOT EXISTS alvovan.g_orgelement (
    orgelementId INT PRIMARY KEY,
    Name VARCHAR(100) NOT NULL
);
CREATE TABLE IF NOT EXISTS alvovan.b_ApplicationConfig (
    orgelementId INT PRIMARY KEY,
    ConnectionStringName VARCHAR(100) NOT NULL
);
CREATE TABLE IF NOT EXISTS bankho.g_IFSCcode (
    IFSCCode CHAR(11) PRIMARY KEY,
    BankName VARCHAR(100) NOT NULL
);

INSERT IGNORE INTO alvovan.g_orgelement VALUES (1, 'Main Branch'), (2, 'City Branch');
INSERT IGNORE INTO alvovan.b_ApplicationConfig VALUES (1, 'Branch1ConnectionString'), (2, 'Branch2ConnectionString');
INSERT IGNORE INTO bankho.g_IFSCcode VALUES
    ('UNBK0000101', 'Union Bank'), ('UNBK0000102', 'Union Bank'),
    ('CTZN0000201', 'Citizens Bank'), ('CTZN0000202', 'Citizens Bank'),
    ('ALFA0000301', 'Alpha Cooperative Bank');

CREATE USER IF NOT EXISTS 'helpdesk'@'localhost' IDENTIFIED BY 'helpdesk';
CREATE USER IF NOT EXISTS 'helpdesk'@'127.0.0.1' IDENTIFIED BY 'helpdesk';
GRANT ALL ON alvovan.* TO 'helpdesk'@'localhost', 'helpdesk'@'127.0.0.1';
GRANT ALL ON bankho.* TO 'helpdesk'@'localhost', 'helpdesk'@'127.0.0.1';
GRANT ALL ON branch1.* TO 'helpdesk'@'localhost', 'helpdesk'@'127.0.0.1';
GRANT ALL ON branch2.* TO 'helpdesk'@'localhost', 'helpdesk'@'127.0.0.1';

-- The transfers that the page records: IntraBank ones in the chosen branch's database, InterBank
-- ones in the page's own.
CREATE TABLE IF NOT EXISTS branch1.b_IntraBankTransfer (
    TransferId INT AUTO_INCREMENT PRIMARY KEY,
    FromAccountNumber VARCHAR(15) NOT NULL,
    ToAccountId INT NOT NULL,
    Amount DECIMAL(15,2) NOT NULL,
    Remarks VARCHAR(255)
);
CREATE TABLE IF NOT EXISTS branch2.b_IntraBankTransfer LIKE branch1.b_IntraBankTransfer;
CREATE TABLE IF NOT EXISTS alvovan.b_InterBankTransfer (
    TransferId INT AUTO_INCREMENT PRIMARY KEY,
    FromAccountNumber VARCHAR(15) NOT NULL,
    ToAccountNumber VARCHAR(15) NOT NULL,
    BankName VARCHAR(100) NOT NULL,
    IFSCCode CHAR(11) NOT NULL,
    Amount DECIMAL(15,2) NOT NULL,
    Remarks VARCHAR(255)
);
