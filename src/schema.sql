-- Tables of the Label Printing page.
CREATE TABLE IF NOT EXISTS item (
    it_code varchar(20) PRIMARY KEY,
    itc_desc varchar(200) NOT NULL
);

-- Batches of kits that an outlet's CSSD holds.
CREATE TABLE IF NOT EXISTS cssd_kit_stock (
    outlet_code varchar(20) NOT NULL,
    it_code varchar(20) NOT NULL REFERENCES item,
    itc_batchno varchar(30) NOT NULL,
    itn_qty integer NOT NULL,
    itd_expdate date NOT NULL
);

-- The items that make up an outlet's kit, with their quantity per kit.
CREATE TABLE IF NOT EXISTS cssd_kit_item (
    outlet_code varchar(20) NOT NULL,
    kit_code varchar(20) NOT NULL REFERENCES item,
    item_code varchar(20) NOT NULL REFERENCES item,
    itn_qty integer NOT NULL,
    PRIMARY KEY (outlet_code, kit_code, item_code)
);
