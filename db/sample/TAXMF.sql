-- 1: standard rate, 8 % before 2019/10/01 and 10 % from then on; 2: reduced rate 8 %.
INSERT INTO TAXMF (KAISYA, CD, NM, RITU1, RITU2, ZDATE) VALUES (1, 1, '標準税率', 8, 10, 20191001);
INSERT INTO TAXMF (KAISYA, CD, NM, RITU1, RITU2, ZDATE) VALUES (1, 2, '軽減税率', 8, 8, 0);
