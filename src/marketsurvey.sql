-- MariaDB schema of the market survey: the tables and columns that the control's queries name.
-- Versions are referred to by their text (assigned_version), sheets and topics by their id.

CREATE TABLE country_base (
    iso VARCHAR(3) PRIMARY KEY,
    region VARCHAR(100),
    subregion VARCHAR(100),
    country VARCHAR(100),
    currency VARCHAR(10)
);

CREATE TABLE versions (
    id INT AUTO_INCREMENT PRIMARY KEY,
    version VARCHAR(50),
    active VARCHAR(5),
    years_gm VARCHAR(100),
    years_markets VARCHAR(100),
    market_ref_year VARCHAR(10)
);

CREATE TABLE sheet_base (
    id INT AUTO_INCREMENT PRIMARY KEY,
    sheet VARCHAR(100),
    assigned_version VARCHAR(50),
    db VARCHAR(30),
    sortorder INT
);

CREATE TABLE topics_gm (
    id INT AUTO_INCREMENT PRIMARY KEY,
    topic VARCHAR(255),
    description TEXT,
    assigned_version VARCHAR(50),
    sheet INT,
    sortorder INT
);

CREATE TABLE questions_gm (
    id INT AUTO_INCREMENT PRIMARY KEY,
    topic INT,
    question VARCHAR(255),
    help TEXT,
    datatype VARCHAR(30),
    dropdown_possibilities TEXT,
    assigned_version VARCHAR(50),
    sortorder INT
);

CREATE TABLE topics_markets (
    id INT AUTO_INCREMENT PRIMARY KEY,
    topic VARCHAR(255),
    description TEXT,
    assigned_version VARCHAR(50),
    sheet INT,
    sortorder INT
);

CREATE TABLE questions_markets (
    id INT AUTO_INCREMENT PRIMARY KEY,
    topic INT,
    question VARCHAR(255),
    help TEXT,
    assigned_version VARCHAR(50),
    sortorder INT
);

CREATE TABLE topics_cc (
    id INT AUTO_INCREMENT PRIMARY KEY,
    topic VARCHAR(255),
    assigned_version VARCHAR(50),
    sheet INT,
    sortorder INT
);

CREATE TABLE general_market_work (
    id INT AUTO_INCREMENT PRIMARY KEY,
    assigned_version VARCHAR(50),
    region VARCHAR(100),
    subregion VARCHAR(100),
    country VARCHAR(100),
    topic VARCHAR(255),
    topic_id INT,
    question VARCHAR(255),
    question_id INT,
    year INT,
    result TEXT
);

CREATE TABLE market_survey_work (
    id INT AUTO_INCREMENT PRIMARY KEY,
    assigned_version VARCHAR(50),
    region VARCHAR(100),
    subregion VARCHAR(100),
    country VARCHAR(100),
    topic VARCHAR(255),
    topic_id INT,
    question VARCHAR(255),
    question_id INT,
    year INT,
    datatype VARCHAR(30),
    result TEXT
);
