-- The schema of data.db, made by the Jet stand-in (stubs/Jet) when data.db does not exist yet.
-- Dates are DATETIME, yes/no values BIT, free text and notes (RTF) TEXT, numbers INTEGER or DOUBLE
-- (Mono.Data.Sqlite reads REAL back as Single, DOUBLE as Double).

CREATE TABLE hdUsers (userid INTEGER PRIMARY KEY AUTOINCREMENT, username TEXT);

CREATE TABLE hdConfig (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, [option] TEXT, val_int INTEGER, val_text TEXT);

CREATE TABLE hdPersonal (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, firstname TEXT, middlename TEXT, lastname TEXT, address TEXT, phone1 TEXT, phone2 TEXT, fax TEXT, email TEXT, birthdate DATETIME, gender TEXT, race TEXT, height TEXT, weight TEXT, haircolor TEXT, bloodtype TEXT, organdonor BIT, smoker BIT, drinker BIT, photo TEXT, econtact1 TEXT, ephone1 TEXT, erelation1 TEXT, econtact2 TEXT, ephone2 TEXT, erelation2 TEXT, econtact3 TEXT, ephone3 TEXT, erelation3 TEXT, econtact4 TEXT, ephone4 TEXT, erelation4 TEXT, enotes TEXT);

CREATE TABLE hdInsurance (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, notes TEXT);

CREATE TABLE hdDoctor (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, firstname TEXT, middle TEXT, lastname TEXT, title TEXT, creds TEXT, doctype TEXT, practice TEXT, phone TEXT, address TEXT, notes TEXT);

CREATE TABLE hdConditions (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, condition TEXT, type TEXT, notes TEXT);

CREATE TABLE hdSymptoms (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, title TEXT, datestamp DATETIME, notes TEXT);

CREATE TABLE hdRecommendations (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, title TEXT, datestamp DATETIME, notes TEXT);

CREATE TABLE hdPrescriptions (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, drugname TEXT, drname TEXT, drugstore TEXT, prescno TEXT, amount TEXT, unit INTEGER, directions TEXT, current BIT, sideeffects TEXT);

CREATE TABLE hdSupplements (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, vitamin TEXT, dosage TEXT, frequency INTEGER, directions TEXT, current BIT);

CREATE TABLE hdOptometry (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, title TEXT, datestamp DATETIME, notes TEXT);

CREATE TABLE hdResearch (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, title TEXT, notes TEXT);

CREATE TABLE hdAppointments (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, subject TEXT, datestamp DATETIME, doctorid INTEGER);

CREATE TABLE hdDiscussion (pointid INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, apptid INTEGER, point TEXT, notes TEXT);

CREATE TABLE hdReminders (id INTEGER PRIMARY KEY AUTOINCREMENT, apptid INTEGER, remindmins INTEGER, original INTEGER);

CREATE TABLE hdImmunizations (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, vaccination TEXT, datestamp DATETIME, notes TEXT);

CREATE TABLE hdScans (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, refid INTEGER, type TEXT, descr TEXT, filename TEXT, datestamp DATETIME);

CREATE TABLE hdCalories (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, fooditem TEXT, calories INTEGER, datestamp DATETIME);

-- The food list AddFoodItem offers: values per 100 g, GmWt_1 and GmWt_2 the grams of the serving
-- that GmWt_Desc1 and GmWt_Desc2 name.
CREATE TABLE hdNutrientInfo (NDB_No TEXT PRIMARY KEY, Long_Desc TEXT, Energ_Kcal INTEGER, Protein DOUBLE, Carbohydrt DOUBLE, Fiber_TD DOUBLE, Sugar_Tot DOUBLE, Sodium DOUBLE, Cholestrl DOUBLE, GmWt_1 DOUBLE, GmWt_Desc1 TEXT, GmWt_2 DOUBLE, GmWt_Desc2 TEXT);

INSERT INTO hdNutrientInfo VALUES
('01009', 'Cheese, cheddar', 403, 24.9, 1.28, 0, 0.52, 621, 105, 132, '1 cup, diced', 28.35, '1 oz'),
('01077', 'Milk, whole, 3.25% milkfat', 61, 3.15, 4.8, 0, 5.05, 43, 10, 244, '1 cup', NULL, NULL),
('01123', 'Egg, whole, raw, fresh', 143, 12.56, 0.72, 0, 0.37, 142, 372, 243, '1 cup (4.86 large eggs)', 50, '1 large'),
('05062', 'Chicken, broilers or fryers, breast, meat only, cooked, roasted', 165, 31.02, 0, 0, 0, 74, 85, 140, '1 cup, chopped or diced', 86, '0.5 breast, bone and skin removed'),
('09003', 'Apples, raw, with skin', 52, 0.26, 13.81, 2.4, 10.39, 1, 0, 125, '1 cup, quartered or chopped', 182, '1 medium (3" dia)'),
('09040', 'Bananas, raw', 89, 1.09, 22.84, 2.6, 12.23, 1, 0, 225, '1 cup, mashed', 118, '1 medium (7" to 7-7/8" long)'),
('09200', 'Oranges, raw, all commercial varieties', 47, 0.94, 11.75, 2.4, 9.35, 0, 0, 180, '1 cup, sections, without membranes', 131, '1 fruit (2-5/8" dia)'),
('11090', 'Broccoli, raw', 34, 2.82, 6.64, 2.6, 1.7, 33, 0, 91, '1 cup chopped', NULL, NULL),
('11124', 'Carrots, raw', 41, 0.93, 9.58, 2.8, 4.74, 69, 0, 128, '1 cup chopped', 61, '1 medium'),
('16098', 'Peanut butter, smooth style, with salt', 588, 25.09, 19.56, 6, 9.22, 459, 0, 32, '2 tbsp', NULL, NULL),
('18069', 'Bread, white, commercially prepared', 266, 7.64, 50.61, 2.4, 5.34, 490, 0, 25, '1 slice', NULL, NULL),
('20045', 'Rice, white, long-grain, regular, enriched, cooked', 130, 2.69, 28.17, 0.4, 0.05, 1, 0, 158, '1 cup', NULL, NULL);

CREATE TABLE hdSodium (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, fooditem TEXT, sodium INTEGER, datestamp DATETIME);

CREATE TABLE hdWeight (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, weight DOUBLE, datestamp DATETIME);

CREATE TABLE hdBloodPressure (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, systolic INTEGER, diastolic INTEGER, pulse INTEGER, datestamp DATETIME);

CREATE TABLE hdBloodGlucose (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, glucoselevel DOUBLE, datestamp DATETIME);

CREATE TABLE hdSteps (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, steps INTEGER, datestamp DATETIME);

CREATE TABLE hdSleep (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, hours DOUBLE, datestamp DATETIME);

CREATE TABLE hdFever (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, fever DOUBLE, datestamp DATETIME);

CREATE TABLE hdCholesterol (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, total INTEGER, ldl INTEGER, hdl INTEGER, triglycerides INTEGER, fasting INTEGER, datestamp DATETIME);

CREATE TABLE hdMenstrual (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, startdate DATETIME, lastday DATETIME);

CREATE TABLE hdMenstrualCycle (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, cycleid INTEGER, datestamp DATETIME, flow TEXT, changes INTEGER, notes TEXT);

CREATE TABLE hdPainTopics (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, topicname TEXT);

CREATE TABLE hdPain (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, topicid INTEGER, painlevel INTEGER, datestamp DATETIME, resolution TEXT);

CREATE TABLE hdHeight (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, height DOUBLE, datestamp DATETIME);

CREATE TABLE hdInfantLength (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, age DOUBLE, length DOUBLE, datestamp DATETIME);

CREATE TABLE hdInfantWeight (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, age DOUBLE, weight DOUBLE, datestamp DATETIME);

CREATE TABLE hdEstrogen (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, [level] INTEGER, datestamp DATETIME);

CREATE TABLE hdFatigue (id INTEGER PRIMARY KEY AUTOINCREMENT, userid INTEGER, fatiguelevel INTEGER, datestamp DATETIME);
