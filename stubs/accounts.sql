-- Stand-in for the help desk's customer accounts, read by the sign-in stand-in (SignIn.vb).
-- HeadId is the account head; 78 is the head whose accounts the page offers as beneficiaries.
CREATE TABLE IF NOT EXISTS alvovan.stub_CustomerAccount (
    AccountId INT PRIMARY KEY,
    CustomerId INT NOT NULL,
    HeadId INT NOT NULL,
    FullAccountNumber VARCHAR(15) NOT NULL,
    AccountNumberWithHead VARCHAR(30) NOT NULL,
    IsDefault BOOLEAN NOT NULL
);

INSERT IGNORE INTO alvovan.stub_CustomerAccount VALUES
    (101, 1, 10, '001010000000101', 'SB-001010000000101', 1),
    (102, 1, 78, '001780000000102', 'RD-001780000000102', 0),
    (103, 1, 20, '001200000000103', 'CA-001200000000103', 0),
    (104, 1, 78, '001780000000104', 'RD-001780000000104', 0),
    (201, 2, 20, '002200000000201', 'CA-002200000000201', 0),
    (202, 2, 78, '002780000000202', 'RD-002780000000202', 0),
    (203, 2, 10, '002100000000203', 'SB-002100000000203', 1);
