-- author_db.mdb: a test module's database, as the simulator reads it. Jet's Yes/No columns are
-- YESNO (read back as Boolean), its Integer columns SMALLINT; a name Jet compares without case is
-- COLLATE NOCASE. Columns read by number keep their places:
-- AdminConfig's 20 is the default-user flag, Cand_Details' 1, 2 and 4 the name, email and admin id.
CREATE TABLE AdminConfig ([Index] INTEGER, ExamName TEXT, ExamNum TEXT, Etype TEXT, LearnMode YESNO, ExamMode YESNO,
    Exams SMALLINT, ExamsEnabled TEXT, NofQues SMALLINT, MaxTime SMALLINT, PassPercentage SMALLINT, BeginScore SMALLINT,
    IntScore SMALLINT, ExpScore SMALLINT, FinalExam YESNO, BookmarkedQues YESNO, IncorrectQues YESNO, CustomiseExam YESNO,
    EnableLogin YESNO, Enablescheduletime YESNO, DefaultUser YESNO, starttime TEXT, geolocation YESNO, imagecasting YESNO,
    videocasting YESNO);
CREATE TABLE Categories ([Index] INTEGER, CatName TEXT, catmaxscore SMALLINT, catpassscore SMALLINT, catmustpass YESNO);
CREATE TABLE Subcategory (subcatid INTEGER, subcatname TEXT, maincatid INTEGER, subcatmaxscore SMALLINT,
    subcatpassscore SMALLINT, subcatmustpass YESNO);
CREATE TABLE Questions (QId INTEGER, QName TEXT, CatInd INTEGER, subcatind INTEGER, QType TEXT, Subqtype TEXT,
    Grade SMALLINT, Explanation TEXT, MediaFile TEXT, QusSNo INTEGER);
CREATE TABLE Answers ([Index] INTEGER, QId INTEGER, Answer TEXT, CorrectAns YESNO);
CREATE TABLE QuestIds ([Index] INTEGER, QId INTEGER);
CREATE TABLE AnsIds ([Index] INTEGER, AnsId INTEGER, Qid INTEGER);
CREATE TABLE AnsSelected (QId INTEGER, Answer INTEGER);
CREATE TABLE Question_status (Qind INTEGER, Qid INTEGER, Status TEXT);
CREATE TABLE BookMarkExam (QId INTEGER);
CREATE TABLE incorrectquesexam (QId INTEGER);
CREATE TABLE QuesNotes (QId INTEGER, Notes TEXT);
CREATE TABLE ExamResults (ResultId INTEGER PRIMARY KEY, UserName TEXT, ExamDate TEXT, ExamTime TEXT, ExamNum TEXT,
    Grade TEXT, Score SMALLINT, MaxScore SMALLINT, PassScore SMALLINT, Percentage SMALLINT, Result TEXT,
    PassPercentage SMALLINT, CatScores TEXT, Synced YESNO);
CREATE TABLE Cand_Details (candid INTEGER, candname TEXT, candemailid TEXT, candpassword TEXT, adminid TEXT, user_id TEXT,
    candprofpic TEXT, candmobnum INTEGER);
CREATE TABLE Singuser_login (id INTEGER, username TEXT);
CREATE TABLE admin_login (useremailid TEXT, userpass TEXT, logged YESNO);
CREATE TABLE user_font (exammode YESNO);
INSERT INTO user_font VALUES (0);
CREATE TABLE User_Cust_Exam (custexamind INTEGER, custexamname TEXT COLLATE NOCASE);
CREATE TABLE Cust_Ques_Exam (Qid INTEGER, catind INTEGER, custexamind INTEGER);
CREATE TABLE Tbl_Examgrouplink (groupname TEXT, candid INTEGER, typeid TEXT, examname TEXT, subtestname TEXT);
