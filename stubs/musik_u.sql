-- Stand-in for a musikcube database (musik_u.db): musikcube itself is not here. Only the tables and
-- columns that ITUtoMC reads and writes. Make one with: sqlite3 musik_u.db < stubs/musik_u.sql
CREATE TABLE songs (songid INTEGER PRIMARY KEY, filename TEXT, timeadded TEXT, lastplayed TEXT, timesplayed INTEGER, rating INTEGER);
CREATE TABLE std_playlist (std_playlist_id INTEGER PRIMARY KEY, std_playlist_name TEXT, std_playlist_order INTEGER);
CREATE TABLE std_playlist_song (std_playlist_songid INTEGER PRIMARY KEY, std_playlist_id INTEGER, songid INTEGER);
