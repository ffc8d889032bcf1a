-- placeholder
CREATE TABLE Options (OptionID INTEGER PRIMARY KEY, OptionKey varchar(50) COLLATE NOCASE, OptionValue TEXT COLLATE NOCASE);
