-- ZALLALOR.mdb: every table and column that the program's SQL names. The build makes an empty
-- database from this file beside the program. Types: INTEGER (Long), CURRENCY, DATETIME, YESNO, TEXT.
CREATE TABLE CustomerData (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    SendCheck YESNO DEFAULT 0, SendTest YESNO DEFAULT 0, SendException YESNO DEFAULT 0,
    Rank TEXT, RFMvalue TEXT, CustomerName TEXT, Furigana TEXT, Sex TEXT,
    RegDate DATETIME, UpdateDate DATETIME,
    EmailReception TEXT, ContactMethod TEXT, ContactPlace TEXT,
    MailAddress1 TEXT, MailAddress2 TEXT, MailAddress3 TEXT,
    BirthYear TEXT, BirthMonth TEXT, Birthday TEXT, WeddingYear TEXT, WeddingMonth TEXT, WeddingDay TEXT,
    Zipcode TEXT, Address TEXT, Building TEXT, Tel TEXT, MobileTel TEXT, Fax TEXT,
    CoName TEXT, CoDivision TEXT, CoTitle TEXT, CoZipcode TEXT, CoAddress TEXT, CoBuilding TEXT,
    CoTel TEXT, CoExtension TEXT, CoFax TEXT, Introducer TEXT,
    FavoriteDrink TEXT, HatefulDrink TEXT, FavoriteFood TEXT, HatefulFood TEXT, OtherMemo TEXT,
    SalesStaff TEXT
);
CREATE TABLE ComeRecord (
    RecID INTEGER PRIMARY KEY AUTOINCREMENT, ID INTEGER, ComeDateTime DATETIME, Place TEXT,
    NumberPerson INTEGER, TotalPayment CURRENCY, RecMemo TEXT
);
CREATE TABLE OrderRecord (
    OrderID INTEGER PRIMARY KEY AUTOINCREMENT, ID INTEGER, RecID INTEGER, OrderClass YESNO DEFAULT 0,
    OrderDetail TEXT, Price CURRENCY, Amount INTEGER, RecMemo TEXT
);
CREATE TABLE MSysACEpl (LoginUserName TEXT, ComputerName TEXT, TrialLimitDate DATETIME);
CREATE TABLE MTStaff (ID INTEGER PRIMARY KEY AUTOINCREMENT, DisplayName TEXT, DisplayOrder INTEGER);
CREATE TABLE MTRank (ID INTEGER PRIMARY KEY AUTOINCREMENT, DisplayName TEXT, DisplayOrder INTEGER);
CREATE TABLE MTEmailReception (ID INTEGER PRIMARY KEY AUTOINCREMENT, DisplayName TEXT, DisplayOrder INTEGER);
CREATE TABLE MTContactMethod (ID INTEGER PRIMARY KEY AUTOINCREMENT, DisplayName TEXT, DisplayOrder INTEGER);
CREATE TABLE MTContactPlace (ID INTEGER PRIMARY KEY AUTOINCREMENT, DisplayName TEXT, DisplayOrder INTEGER);
CREATE TABLE MTtastedrink (ID INTEGER PRIMARY KEY AUTOINCREMENT, ItemName TEXT);
CREATE TABLE MTtastefood (ID INTEGER PRIMARY KEY AUTOINCREMENT, ItemName TEXT);
CREATE TABLE MTFoodMenu (ID INTEGER PRIMARY KEY AUTOINCREMENT, FoodName TEXT, FoodPrice CURRENCY);
CREATE TABLE MTDrinkMenu (ID INTEGER PRIMARY KEY AUTOINCREMENT, DrinkName TEXT, DrinkPrice CURRENCY);
