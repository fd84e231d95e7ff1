-- Sample survey content for the host site: country DE, three versions (the newest inactive),
-- sheets, topics and questions of the newest active version, and a few stored answers.

INSERT INTO country_base (iso, region, subregion, country, currency) VALUES
('DE', 'Europe', 'Western Europe', 'Germany', 'EUR');

INSERT INTO versions (id, version, active, years_gm, years_markets, market_ref_year) VALUES
(1, 'MST 2010', 'true', '2009;2010', '2010;2011;2012;2013;2014', '2009'),
(2, 'MST 2011', 'true', '2010;2011', '2011;2012;2013;2014;2015', '2010'),
(3, 'MST 2012 draft', 'false', '2011;2012', '2012;2013;2014;2015;2016', '2011');

INSERT INTO sheet_base (id, sheet, assigned_version, db, sortorder) VALUES
(1, 'Economy', 'MST 2011', 'generalmarket', 1),
(2, 'Regulation', 'MST 2011', 'generalmarket', 2),
(3, 'Passenger Cars', 'MST 2011', 'markets', 1),
(4, 'Trucks', 'MST 2011', 'markets', 2),
(5, 'Key Accounts', 'MST 2011', 'competitorcustomer', 1),
(6, 'Economy 2010', 'MST 2010', 'generalmarket', 1);

INSERT INTO topics_gm (id, topic, description, assigned_version, sheet, sortorder) VALUES
(1, 'Macroeconomy', 'Overall economic situation of the country.', 'MST 2011', 1, 1),
(2, 'Labour market', 'Employment and wages.', 'MST 2011', 1, 2),
(3, 'Import rules', 'Duties and approvals for imported vehicles.', 'MST 2011', 2, 1),
(4, 'Economy 2010', 'Last year''s figures.', 'MST 2010', 6, 1);

INSERT INTO questions_gm (id, topic, question, help, datatype, dropdown_possibilities, assigned_version, sortorder) VALUES
(1, 1, 'GDP growth (%)', 'Real growth of the gross domestic product.', 'text', '', 'MST 2011', 1),
(2, 1, 'Is the economy in recession?', 'Two quarters of negative growth.', 'dropdown', 'Yes#No#Unknown', 'MST 2011', 2),
(3, 2, 'Unemployment rate (%)', 'Share of the labour force without work.', 'text', '', 'MST 2011', 1),
(4, 3, 'Import duty on vehicles (%)', 'Duty on a passenger car from outside the EU.', 'text', '', 'MST 2011', 1),
(5, 3, 'Type approval required?', 'National approval on top of the EU one.', 'dropdown', 'Yes#No#Unknown', 'MST 2011', 2),
(6, 4, 'GDP growth 2010 (%)', 'Real growth.', 'text', '', 'MST 2010', 1);

INSERT INTO general_market_work (assigned_version, region, subregion, country, topic, topic_id, question, question_id, year, result) VALUES
('MST 2011', 'Europe', 'Western Europe', 'Germany', 'Macroeconomy', 1, 'GDP growth (%)', 1, 2010, '3.6'),
('MST 2011', 'Europe', 'Western Europe', 'Germany', 'Macroeconomy', 1, 'GDP growth (%)', 1, 2011, '3.0'),
('MST 2011', 'Europe', 'Western Europe', 'Germany', 'Macroeconomy', 1, 'Is the economy in recession?', 2, 2010, 'No'),
('MST 2011', 'Europe', 'Western Europe', 'Germany', 'Labour market', 2, 'Unemployment rate (%)', 3, 2011, '7.1');

INSERT INTO topics_markets (id, topic, description, assigned_version, sheet, sortorder) VALUES
(1, 'Market volume', 'Size of the passenger car market.', 'MST 2011', 3, 1),
(2, 'Prices', 'Price level of new cars.', 'MST 2011', 3, 2),
(3, 'Heavy trucks', 'Trucks over 16 t.', 'MST 2011', 4, 1);

INSERT INTO questions_markets (id, topic, question, help, assigned_version, sortorder) VALUES
(1, 1, 'New registrations', 'Cars registered for the first time.', 'MST 2011', 1),
(2, 1, 'Vehicle parc', 'Cars on the road at year end.', 'MST 2011', 2),
(3, 2, 'Average price', 'Average list price of a new car.', 'MST 2011', 1),
(4, 3, 'Registrations over 16 t', 'Heavy trucks registered for the first time.', 'MST 2011', 1);

INSERT INTO market_survey_work (assigned_version, region, subregion, country, topic, topic_id, question, question_id, year, datatype, result) VALUES
('MST 2011', 'Europe', 'Western Europe', 'Germany', 'Market volume', 1, 'New registrations', 1, 2011, 'Number', '3173634'),
('MST 2011', 'Europe', 'Western Europe', 'Germany', 'Market volume', 1, 'New registrations', 1, 2011, 'Value', '88.5'),
('MST 2011', 'Europe', 'Western Europe', 'Germany', 'Market volume', 1, 'New registrations', 1, 2012, 'Value', '86.2');

INSERT INTO topics_cc (id, topic, assigned_version, sheet, sortorder) VALUES
(1, 'Customers', 'MST 2011', 5, 1),
(2, 'Competitors', 'MST 2011', 5, 2);
