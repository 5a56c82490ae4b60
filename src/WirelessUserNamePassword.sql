-- The table of hotspot internet accounts that POSHotSpotSQL and the forms read and write.
CREATE TABLE IF NOT EXISTS WirelessUserNamePassword (
    WirelessID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ProductLevelID INT NOT NULL,
    PriceGroupID INT NOT NULL DEFAULT 0,
    UserName VARCHAR(50) NOT NULL,
    NetPassword VARCHAR(50) NOT NULL,
    NoMinute INT NOT NULL DEFAULT 0,
    ExpireDateTime DATETIME NULL,
    GenerateDate DATE NULL,
    GenerateDateTime DATETIME NULL,
    AccountInfo VARCHAR(255) NULL,
    Used TINYINT NOT NULL DEFAULT 0
) DEFAULT CHARSET = utf8mb4;
