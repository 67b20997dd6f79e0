DELETE FROM tpwbbs.cmzlocation;
DELETE FROM tpwbbs.cmzrace;
DELETE FROM tpwbbs.custmaster;
INSERT INTO tpwbbs.cmzlocation VALUES ('PENANG', 0), ('KL', 0), ('JOHOR', 1);
INSERT INTO tpwbbs.cmzrace VALUES ('Malay', 0), ('Chinese', 0), ('Others', 1);
INSERT INTO tpwbbs.custmaster VALUES
  ('C001', 'Ali', '601234567890', 'KL', 'Member', 'Malay', '1980-05-01 10:00:00', '2020-01-15 09:30:00'),
  ('C002', 'Tan', '60123456789/60198765432', 'PENANG', 'Non-Member', 'Chinese', '1990-07-20', '2021-06-01'),
  ('C003', 'Lim', '6012345678', 'KL', 'Member', 'Chinese', '1985-03-03', '2020-03-03'),
  ('C004', 'Wong', '601234567893', 'KL', 'Non-Member', 'Chinese', '1995-12-31', '2022-02-02'),
  ('C005', 'Abu', '6012345678901', 'KL', 'Member', 'Malay', '1980-01-01', '2020-01-01'),
  ('C006', 'Siti', '601234567896', 'JOHOR', 'Member', 'Malay', '1980-01-01', '2020-01-01'),
  ('C007', 'Raju', '601234567897', 'PENANG', 'Member', 'Others', '1970-01-01', '2019-01-01');
