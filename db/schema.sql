-- The page's tables. Days are stored as text such as 'Mon,Thu' (Mon Tue Wed Thu Fri Sat Sun).
CREATE TABLE IF NOT EXISTS supplier (
    suc_code        varchar(20) PRIMARY KEY,
    suc_name        varchar(200) NOT NULL,
    sun_rank        integer,
    suc_add1        varchar(200),
    suc_add2        varchar(200),
    suc_email       varchar(100),
    suc_mobile      varchar(30),
    suc_person      varchar(100),
    suc_supply_days varchar(30),
    suc_order_days  varchar(30)
);

CREATE TABLE IF NOT EXISTS manufacturer (
    mfc_code varchar(20) PRIMARY KEY,
    mfc_desc varchar(200)
);

-- Which supplier deals with which manufacturer.
CREATE TABLE IF NOT EXISTS supplier_manufacturer (
    suc_code varchar(20) REFERENCES supplier,
    mfc_code varchar(20) REFERENCES manufacturer,
    PRIMARY KEY (suc_code, mfc_code)
);
