-- The table that the program reads: one row per track of a film.
CREATE TABLE IF NOT EXISTS musicdb (
    ID INT AUTO_INCREMENT PRIMARY KEY,
    MOVIENAME VARCHAR(255),
    TRACKNAME VARCHAR(255),
    URL VARCHAR(1024),
    POSTER LONGBLOB,
    DA VARCHAR(50)
);
