-- Database of the vet screens (MariaDB 10.11 / MySQL). The texts are Thai, so everything is utf8mb4.
-- Column order matters: the models insert by position and read `select *` joins by column name.
CREATE DATABASE IF NOT EXISTS clinic CHARACTER SET utf8mb4 COLLATE utf8mb4_unicode_ci;
USE clinic;

CREATE TABLE user (user_id INT AUTO_INCREMENT PRIMARY KEY, firstname VARCHAR(100), lastname VARCHAR(100), username VARCHAR(50), password VARCHAR(100), address TEXT, tel VARCHAR(20), email VARCHAR(100), enable CHAR(1) NOT NULL DEFAULT 'Y');
CREATE TABLE employee (employee_id INT AUTO_INCREMENT PRIMARY KEY, firstname VARCHAR(100), lastname VARCHAR(100), username VARCHAR(50), password VARCHAR(100), address TEXT, tel VARCHAR(20), email VARCHAR(100), enable CHAR(1) NOT NULL DEFAULT 'Y');
CREATE TABLE customer (customer_id INT AUTO_INCREMENT PRIMARY KEY, firstname VARCHAR(100), lastname VARCHAR(100), tel VARCHAR(20), email VARCHAR(100), address TEXT, enable CHAR(1) NOT NULL DEFAULT 'Y');
CREATE TABLE pet_category (pet_category_id INT AUTO_INCREMENT PRIMARY KEY, category_name VARCHAR(100), enable CHAR(1) NOT NULL DEFAULT 'Y');
CREATE TABLE product_type (product_type_id INT AUTO_INCREMENT PRIMARY KEY, product_type_name VARCHAR(100), enable CHAR(1) NOT NULL DEFAULT 'Y');
-- gender: 'M' / 'F'
CREATE TABLE pet (pet_id INT AUTO_INCREMENT PRIMARY KEY, customer_id INT, pet_category_id INT, name VARCHAR(100), gender CHAR(1), age INT, breed VARCHAR(100));
-- type_product: product_type.product_type_id
CREATE TABLE product (product_id INT AUTO_INCREMENT PRIMARY KEY, name VARCHAR(200), type_product INT, price DECIMAL(10,2));
-- symptom_code: 'S' and 7 digits
CREATE TABLE symptom (symptom_code CHAR(8) PRIMARY KEY, customer_id INT, pet_id INT, employee_id INT, symptom_date DATE, symptom_list TEXT, weight DECIMAL(6,2));
-- healthcare_status: 'F' in treatment, 'T' treated
CREATE TABLE healthcare (healthcare_id INT AUTO_INCREMENT PRIMARY KEY, employee_id INT, healthcare_desc TEXT, symptom_code CHAR(8), service_charge DECIMAL(10,2), healthcare_status CHAR(1), photo VARCHAR(255));
CREATE TABLE appointment (appointment_id INT AUTO_INCREMENT PRIMARY KEY, symptom_code CHAR(8), datecreate DATE, appointment_datetime DATETIME, appointment_desc TEXT);
-- customer_id NULL: a counter sale; is_pay: 'F' unpaid, 'T' paid
CREATE TABLE sale (sale_id VARCHAR(20) PRIMARY KEY, customer_id INT NULL, sale_date DATE, totalprice DECIMAL(10,2), symptom_code CHAR(8) NULL, is_pay CHAR(1) NOT NULL DEFAULT 'F');
CREATE TABLE sale_detail (sale_detail_id INT AUTO_INCREMENT PRIMARY KEY, sale_id VARCHAR(20), product_id INT, amount INT, price DECIMAL(10,2), sumprice DECIMAL(10,2));
CREATE TABLE overnight (overnight_id INT AUTO_INCREMENT PRIMARY KEY, symptom_code CHAR(8), sale_id VARCHAR(20), num_days INT, service_charge DECIMAL(10,2), startdate DATE, enddate DATE NULL);
CREATE TABLE servicecharge (servicecharge_id INT AUTO_INCREMENT PRIMARY KEY, sale_id VARCHAR(20), symptom_code CHAR(8), charge DECIMAL(10,2));

-- A first start: one vet, one owner with a dog and a visit to open, and the lists the screens pick from.
INSERT INTO employee VALUES (1, 'สมชาย', 'ใจดี', 'vet', NULL, 'กรุงเทพฯ', '0800000001', 'vet@example.com', 'Y');
INSERT INTO customer VALUES (1, 'สมหญิง', 'รักสัตว์', '0800000002', 'owner@example.com', 'กรุงเทพฯ', 'Y');
INSERT INTO pet_category VALUES (1, 'สุนัข', 'Y'), (2, 'แมว', 'Y');
INSERT INTO product_type VALUES (1, 'ยา', 'Y'), (2, 'วัคซีน', 'Y'), (3, 'อาหาร', 'Y');
INSERT INTO product VALUES (1, 'ยาถ่ายพยาธิ', 1, 120.00), (2, 'วัคซีนพิษสุนัขบ้า', 2, 350.00), (3, 'อาหารเม็ด 1 กก.', 3, 180.00);
INSERT INTO pet VALUES (1, 1, 1, 'ทองดี', 'M', 3, 'ไทยหลังอาน');
INSERT INTO symptom VALUES ('S0000001', 1, 1, 1, CURDATE(), 'ซึม ไม่กินอาหาร', 12.50);
