CREATE TABLE blood (Date TEXT, Value TEXT);
