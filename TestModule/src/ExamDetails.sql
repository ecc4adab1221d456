-- ExamDetails.mdb: the launcher's list of installed test modules and lessons, refilled on every load.
CREATE TABLE ExamInfo (SrNo INTEGER, ExamTitle TEXT, ExamName TEXT, ExamPath TEXT, ExamDate TEXT, ExamAuthor TEXT);
CREATE TABLE NotesInfo (SrNo INTEGER, NotesTitle TEXT, NotesName TEXT, NotesPath TEXT, NotesDate TEXT, NotesAuthor TEXT);
