-- Point-of-sale database that the bill formats print from: tables, sample data and the
-- functions that return a bill's parts as XML. Loading it again resets the sample data.

DROP TABLE IF EXISTS payments, bill_lines, bill_headers, options, stores CASCADE;

CREATE TABLE stores (
    store_code        integer PRIMARY KEY,
    store_name        text NOT NULL,
    address1          text NOT NULL DEFAULT '',
    address2          text NOT NULL DEFAULT '',
    address3          text NOT NULL DEFAULT '',
    city_name         text NOT NULL DEFAULT '',
    pincode           text NOT NULL DEFAULT '',
    land_line         text NOT NULL DEFAULT '',
    fax               text NOT NULL DEFAULT '',
    short_description text NOT NULL DEFAULT ''  -- currency shown beside the total
);

CREATE TABLE bill_headers (
    bill_date           date NOT NULL,
    bill_series         text NOT NULL,
    bill_number         integer NOT NULL,
    store_code          integer NOT NULL,
    bill_time           time NOT NULL,
    customer_name       text NOT NULL DEFAULT '',
    salesman_name       text NOT NULL DEFAULT '',
    salesman_details    text NOT NULL DEFAULT '',
    discount_percentage numeric(5,2) NOT NULL DEFAULT 0,
    discount_amount     numeric(12,2) NOT NULL DEFAULT 0,  -- includes the line discounts
    bill_amount         numeric(12,2) NOT NULL,
    amount_tendered     numeric(12,2) NOT NULL DEFAULT 0,
    balance_paid        numeric(12,2) NOT NULL DEFAULT 0,
    PRIMARY KEY (bill_date, bill_series, bill_number, store_code)
);

CREATE TABLE bill_lines (
    bill_date           date NOT NULL,
    bill_series         text NOT NULL,
    bill_number         integer NOT NULL,
    store_code          integer NOT NULL,
    line_number         integer NOT NULL,
    product_code        text NOT NULL,
    product_name        text NOT NULL,
    batch_description   text NOT NULL DEFAULT '',
    quantity            integer NOT NULL,
    price               numeric(12,2) NOT NULL,
    discount_amount     numeric(12,2) NOT NULL DEFAULT 0,
    discount_percentage numeric(5,2) NOT NULL DEFAULT 0,
    PRIMARY KEY (bill_date, bill_series, bill_number, store_code, line_number),
    FOREIGN KEY (bill_date, bill_series, bill_number, store_code) REFERENCES bill_headers ON DELETE CASCADE
);

CREATE TABLE payments (
    bill_date      date NOT NULL,
    bill_series    text NOT NULL,
    bill_number    integer NOT NULL,
    store_code     integer NOT NULL,
    payment_number integer NOT NULL,
    payment_mode   text NOT NULL,
    mode_type      text NOT NULL DEFAULT '',
    mode_reference text NOT NULL DEFAULT '',
    amount         numeric(12,2) NOT NULL,
    is_discount    smallint NOT NULL DEFAULT 0,  -- 1 for discount-type entries
    PRIMARY KEY (bill_date, bill_series, bill_number, store_code, payment_number),
    FOREIGN KEY (bill_date, bill_series, bill_number, store_code) REFERENCES bill_headers ON DELETE CASCADE
);

CREATE TABLE options (
    option_key   text NOT NULL,
    store_code   integer NOT NULL,
    option_value text NOT NULL,
    PRIMARY KEY (option_key, store_code)
);

-- <BillInfo><BillHeader .../></BillInfo> for one bill.
CREATE OR REPLACE FUNCTION ssp_BillCopyHeader4Print(p_date date, p_series text, p_number integer, p_store integer)
RETURNS xml LANGUAGE plpgsql AS $$
DECLARE result xml;
BEGIN
    SELECT xmlelement(name "BillInfo", xmlelement(name "BillHeader", xmlattributes(
               h.customer_name AS "CustomerName", h.salesman_name AS "SalesmanName",
               h.salesman_details AS "SalesManDetails", to_char(h.bill_date, 'DD-MM-YYYY') AS "BillDate",
               to_char(h.bill_time, 'HH24:MI') AS "BillTime", h.discount_percentage AS "DiscountPercentage",
               h.discount_amount AS "DiscountAmount", h.bill_amount AS "BillAmount",
               h.amount_tendered AS "AmountTendered", h.balance_paid AS "BalancePaid")))
      INTO result
      FROM bill_headers h
     WHERE h.bill_date = p_date AND h.bill_series = p_series AND h.bill_number = p_number AND h.store_code = p_store;
    IF result IS NULL THEN
        RAISE EXCEPTION 'Bill % of store % on % not found', p_series || p_number, p_store, p_date;
    END IF;
    RETURN result;
END $$;

-- <BillInfo> with one <Product .../> per bill line; its TransactionAmount is before the line
-- discount, which the bill formats take off.
CREATE OR REPLACE FUNCTION ssp_BillCopyDetail4Print(p_date date, p_series text, p_number integer, p_store integer)
RETURNS xml LANGUAGE plpgsql AS $$
DECLARE result xml;
BEGIN
    SELECT xmlelement(name "BillInfo", xmlagg(xmlelement(name "Product", xmlattributes(
               l.product_code AS "AlternateProductCodes", l.product_name AS "ProductName",
               l.batch_description AS "BatchDescription", l.quantity AS "Quantity", l.price AS "Price",
               l.discount_amount AS "PDiscountAmt", l.discount_percentage AS "PDiscountPer",
               l.quantity * l.price AS "TransactionAmount")) ORDER BY l.line_number))
      INTO result
      FROM bill_lines l
     WHERE l.bill_date = p_date AND l.bill_series = p_series AND l.bill_number = p_number AND l.store_code = p_store
    HAVING count(*) > 0;
    IF result IS NULL THEN
        RAISE EXCEPTION 'Lines of bill % of store % on % not found', p_series || p_number, p_store, p_date;
    END IF;
    RETURN result;
END $$;

-- <PaymentDetails> with one <Payments .../> per payment of the bill.
CREATE OR REPLACE FUNCTION ssp_BillCopyPayment4Print(p_date date, p_series text, p_number integer, p_store integer)
RETURNS xml LANGUAGE plpgsql AS $$
BEGIN
    IF NOT EXISTS (SELECT 1 FROM bill_headers h WHERE h.bill_date = p_date AND h.bill_series = p_series
                      AND h.bill_number = p_number AND h.store_code = p_store) THEN
        RAISE EXCEPTION 'Bill % of store % on % not found', p_series || p_number, p_store, p_date;
    END IF;
    RETURN (SELECT xmlelement(name "PaymentDetails", xmlagg(xmlelement(name "Payments", xmlattributes(
                       p.payment_mode AS "PaymentMode", p.mode_type AS "ModeType", p.mode_reference AS "ModeReference",
                       p.amount AS "Amount", p.is_discount AS "IsDiscount")) ORDER BY p.payment_number))
              FROM payments p
             WHERE p.bill_date = p_date AND p.bill_series = p_series AND p.bill_number = p_number AND p.store_code = p_store);
END $$;

-- <StoreDetails><Store .../></StoreDetails> for one store.
CREATE OR REPLACE FUNCTION ssp_GetStoreDetails4PrintOut(p_store integer)
RETURNS xml LANGUAGE plpgsql AS $$
DECLARE result xml;
BEGIN
    SELECT xmlelement(name "StoreDetails", xmlelement(name "Store", xmlattributes(
               s.store_name AS "StoreName", s.address1 AS "Address1", s.address2 AS "Address2",
               s.address3 AS "Address3", s.city_name AS "CityName", s.pincode AS "Pincode",
               s.land_line AS "LandLine", s.fax AS "Fax", s.short_description AS "ShortDescription")))
      INTO result
      FROM stores s
     WHERE s.store_code = p_store;
    IF result IS NULL THEN
        RAISE EXCEPTION 'Store % not found', p_store;
    END IF;
    RETURN result;
END $$;

-- Sample data: store 2 and its bill SC1021 of 9 June 2015.
INSERT INTO stores VALUES
    (2, 'Marina Textiles', '12 Market Road', 'Second Floor', '', 'Chennai', '600002', '044 2345 6789', '044 2345 6790', 'INR');

INSERT INTO bill_headers VALUES
    ('2015-06-09', 'SC', 1021, 2, '17:42', 'Anita Rao', 'Ravi Kumar', 'Salesman Details : Ravi Kumar',
     5, 100.95, 1348.05, 400.00, 51.95);

INSERT INTO bill_lines VALUES
    ('2015-06-09', 'SC', 1021, 2, 1, 'P1001', 'Cotton Shirt', 'SH-0415', 2, 150.00, 30.00, 10),
    ('2015-06-09', 'SC', 1021, 2, 2, 'P1002', 'Denim Trousers', 'DT-2203', 1, 899.00, 0, 0),
    ('2015-06-09', 'SC', 1021, 2, 3, 'P1003', 'Leather Belt', 'LB-0090', 1, 250.00, 0, 0);

INSERT INTO payments VALUES
    ('2015-06-09', 'SC', 1021, 2, 1, 'CreditCard', 'Visa', '4111XXXXXXXX1111', 1000.00, 0),
    ('2015-06-09', 'SC', 1021, 2, 2, 'Cash', '', '', 348.05, 0),
    ('2015-06-09', 'SC', 1021, 2, 3, 'Discount', 'Loyalty', 'LOY-2291', 100.95, 1);

INSERT INTO options VALUES
    ('BillHeaderFooter1', 2, 'Thank you for shopping with us'),
    ('BillHeaderFooter2', 2, 'Goods once sold are exchanged within 7 days'),
    ('BillHeaderMessage1', 2, 'DUPLICATE'),
    ('ShowWaterMark', 2, '1'),
    ('WaterMarkText', 2, 'CANCELLED');
