-- Tables of the register delivery master list: store master, register delivery master, messages.
CREATE TABLE TENPOMF (
    KAISYA      NUMERIC(4)   NOT NULL,
    CD          NUMERIC(5)   NOT NULL,
    NM          VARCHAR(40),
    PRIMARY KEY (KAISYA, CD)
);

CREATE TABLE REGMF (
    KAISYA      NUMERIC(4)   NOT NULL,
    TENPO       NUMERIC(5),
    CD          NUMERIC(4),
    NM          VARCHAR(40),
    OPEN_SW     NUMERIC(1),
    PC_IP       VARCHAR(40),
    TANMATU     VARCHAR(10),
    JYUSIN_DIR  VARCHAR(100),
    RECVDATE    NUMERIC(8),
    RECVTIME    NUMERIC(4),
    RECV        NUMERIC(1),
    RECV_CNT    NUMERIC(6),
    EODDATE     NUMERIC(8),
    EODTIME     NUMERIC(4),
    EOD         NUMERIC(1),
    EOD_CNT     NUMERIC(6),
    SEND_SW     NUMERIC(1),
    SOSIN_DIR   VARCHAR(100),
    SENDDATE    NUMERIC(8),
    SENDTIME    NUMERIC(4),
    SEND        NUMERIC(1),
    SEND_CNT    NUMERIC(6)
);

CREATE TABLE MSGMF (
    CD          NUMERIC(4)   PRIMARY KEY,
    MSG         VARCHAR(200) NOT NULL
);

INSERT INTO MSGMF (CD, MSG) VALUES (16, '開始コードが終了コードより大きくなっています。');
