-- Staff 1 without password, staff 2 with password 1234.
INSERT INTO TANTO (KAISYA, CD, NM, PASSWD, TLEVEL) VALUES (1, 1, '山田 太郎', 0, 9);
INSERT INTO TANTO (KAISYA, CD, NM, PASSWD, TLEVEL) VALUES (1, 2, '佐藤 花子', 1234, 1);
