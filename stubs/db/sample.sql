-- Sample rows for a first start: two stores with several registers each, some columns NULL.
INSERT INTO TENPOMF (KAISYA, CD, NM) VALUES (1, 1, '本店'), (1, 2, '駅前店');
INSERT INTO REGMF (KAISYA, TENPO, CD, NM, OPEN_SW, PC_IP, TANMATU, JYUSIN_DIR, RECVDATE, RECVTIME, RECV, RECV_CNT, EODDATE, EODTIME, EOD, EOD_CNT, SEND_SW, SOSIN_DIR, SENDDATE, SENDTIME, SEND, SEND_CNT) VALUES
 (1, 1, 1, '本店レジ１', 0, 'REG-0101', 'POS', '/data/recv/0101', 20261215, 930, 1, 120, 20261215, 2200, 1, 15, 1, '/data/send/0101', 20261215, 2210, 1, 30),
 (1, 1, 2, '本店レジ２', 0, 'REG-0102', 'POS', '/data/recv/0102', 20261215, 931, 1, 98, 20261215, 2201, 1, 12, 1, '/data/send/0102', 20261215, 2211, 1, 28),
 (1, 1, 3, '本店サービスカウンター', 1, 'REG-0103', 'POS', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 0, NULL, NULL, NULL, NULL, NULL),
 (1, 1, 120, '本店催事レジ', 0, NULL, 'HT', '/data/recv/0120', 20261201, 1545, 9, 3, NULL, NULL, NULL, NULL, 1, '/data/send/0120', 20261201, 1600, 9, 1),
 (1, 2, 1, '駅前店レジ１', 0, 'REG-0201', 'POS', '/data/recv/0201', 20261215, 900, 1, 210, 20261215, 2130, 1, 20, 1, '/data/send/0201', 20261215, 2140, 1, 41),
 (1, 2, 2, '駅前店レジ２', 0, 'REG-0202', 'POS', '/data/recv/0202', 20261214, 905, 2, 0, 20261214, 2130, 1, 18, 1, '/data/send/0202', 20261214, 2140, 1, 39),
 (1, 2, 5, NULL, 0, 'REG-0205', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL);
