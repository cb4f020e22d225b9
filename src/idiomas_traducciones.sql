CREATE TABLE idiomas_traducciones (id INTEGER PRIMARY KEY, i1 TEXT, i2 TEXT, i3 TEXT);
