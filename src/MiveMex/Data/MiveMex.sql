-- MiveMex database script (SQLite). Run once to build the database file: schema, the
-- configuration rows and a small sample question bank. Flag fields are BOOLEAN (1 or 0).
-- Where the program reads select * by position, the column order below is the order it reads.

-- Configuration ------------------------------------------------------------------------------

CREATE TABLE AdminConfig (
    [Index] INTEGER PRIMARY KEY,
    ExamName TEXT,
    ExamNum TEXT,
    Etype TEXT,
    LearnMode BOOLEAN DEFAULT 0,
    ExamMode BOOLEAN DEFAULT 0,
    SimulatorMode BOOLEAN DEFAULT 0,
    Exams INTEGER,
    NofQues INTEGER,
    MaxTime INTEGER,
    BeginScore INTEGER,
    IntScore INTEGER,
    ExpScore INTEGER,
    Previous BOOLEAN DEFAULT 0,
    Review BOOLEAN DEFAULT 0,
    BookmarkDef BOOLEAN DEFAULT 0,
    Pausetimerdef BOOLEAN DEFAULT 0,
    PassPercent INTEGER,
    AdminPassword TEXT
);

CREATE TABLE user_font (
    FontSize INTEGER
);

CREATE TABLE multiuser_login (
    candid INTEGER PRIMARY KEY,
    candname TEXT,
    emailid TEXT,
    passwd TEXT,
    rempasswd BOOLEAN DEFAULT 0
);

-- Question bank ------------------------------------------------------------------------------

CREATE TABLE Categories (
    [Index] INTEGER PRIMARY KEY,
    CatName TEXT
);

CREATE TABLE Questions (
    QId INTEGER PRIMARY KEY,
    CatInd INTEGER,
    QName TEXT,
    DiffLevel INTEGER,
    QType TEXT,
    ExhibitPath TEXT,
    Expln TEXT
);

CREATE TABLE Answers (
    QId INTEGER,
    [Index] INTEGER PRIMARY KEY,
    Answer TEXT,
    CorrectAns BOOLEAN DEFAULT 0
);

CREATE TABLE Testlet_Scmqus (
    QId INTEGER PRIMARY KEY,
    QName TEXT,
    noofqus INTEGER,
    ImgPath TEXT
);

CREATE TABLE Testlet_ScsubQus (
    QId INTEGER,
    SubQname TEXT,
    SQtype TEXT,
    SubQid INTEGER,
    score INTEGER DEFAULT 0,
    PRIMARY KEY (QId, SubQid)
);

CREATE TABLE Testlet_ScAns (
    AnsId INTEGER,
    Answer TEXT,
    QId INTEGER,
    SubQid INTEGER,
    CorrectAns BOOLEAN DEFAULT 0,
    AnsSel INTEGER DEFAULT 0,
    PRIMARY KEY (QId, SubQid, AnsId)
);

CREATE TABLE Simlet_Mqus (
    QId INTEGER PRIMARY KEY,
    QName TEXT,
    Exp_Conf TEXT,
    noofqus INTEGER
);

CREATE TABLE Simlet_SubQus (
    QId INTEGER,
    SubQid INTEGER,
    SubQname TEXT,
    SQtype TEXT,
    score INTEGER DEFAULT 0,
    PRIMARY KEY (QId, SubQid)
);

CREATE TABLE Simlet_Ans (
    AnsId INTEGER,
    Answer TEXT,
    QId INTEGER,
    SubQid INTEGER,
    CorrectAns BOOLEAN DEFAULT 0,
    AnsSel INTEGER DEFAULT 0,
    PRIMARY KEY (QId, SubQid, AnsId)
);

CREATE TABLE Simulator_Confpath (
    QId INTEGER PRIMARY KEY,
    Simuqname TEXT,
    Exp_Conf TEXT,
    Simuresfilename TEXT
);

CREATE TABLE Simulator_commands (
    [Index] INTEGER PRIMARY KEY,
    QId INTEGER,
    Command TEXT,
    CmdPmt TEXT,
    DevName TEXT,
    Response TEXT,
    ResPmt TEXT,
    CmdVal1 TEXT,
    CmdVal2 TEXT,
    CmdVal3 TEXT,
    CmdVal4 TEXT,
    CmdTyped BOOLEAN DEFAULT 0
);

CREATE TABLE DragNDrop (
    QID INTEGER,
    AnsSrno INTEGER,
    Question TEXT,
    Answer TEXT,
    AnsCor BOOLEAN DEFAULT 0,
    AnsRand INTEGER DEFAULT 0,
    AnsSel INTEGER DEFAULT 0,
    Quesctlvisible BOOLEAN DEFAULT 0,
    Ansctlvisible BOOLEAN DEFAULT 0,
    PRIMARY KEY (QID, AnsSrno)
);

CREATE TABLE DragNDrop1 (
    QId INTEGER,
    Question TEXT,
    Answer TEXT,
    AnsInd INTEGER,
    AnsSel TEXT,
    PRIMARY KEY (QId, AnsInd)
);

CREATE TABLE DragDropType1 (
    QID INTEGER,
    AnsSrNo INTEGER,
    Answer TEXT,
    AnsSel INTEGER DEFAULT 0,
    AnsRnd INTEGER DEFAULT 0,
    AnsCtlVisible BOOLEAN DEFAULT 0,
    Dispcoranssrno INTEGER DEFAULT 0,
    PRIMARY KEY (QID, AnsSrNo)
);

CREATE TABLE Type1ImagePath (
    QId INTEGER PRIMARY KEY,
    QName TEXT,
    ImgPathType1 TEXT,
    conf_filepath TEXT
);

CREATE TABLE coordinates (
    QID INTEGER,
    CtlNo INTEGER,
    Ctltype TEXT,
    CtlVisible BOOLEAN DEFAULT 0,
    CtlTop INTEGER,
    CtlLeft INTEGER,
    CtlWidth INTEGER,
    CtlHeight INTEGER,
    PRIMARY KEY (QID, CtlNo)
);

CREATE TABLE tblhtmlfilepath (
    QId INTEGER PRIMARY KEY,
    HtmlFile TEXT
);

-- Working tables (start empty) ---------------------------------------------------------------

CREATE TABLE QuestIds (
    [Index] INTEGER PRIMARY KEY,
    QId INTEGER,
    Attempted BOOLEAN DEFAULT 0,
    Incorrect BOOLEAN DEFAULT 0,
    Bookmarked BOOLEAN DEFAULT 0
);

CREATE TABLE AnsIds (
    [Index] INTEGER PRIMARY KEY,
    AnsId INTEGER,
    Qid INTEGER
);

CREATE TABLE AnsSelected (
    QId INTEGER,
    Answer INTEGER
);

CREATE TABLE User_Notes (
    QId INTEGER,
    notesfor_ques TEXT
);

CREATE TABLE BookMarkExam (
    QId INTEGER
);

CREATE TABLE BookMark (
    QId INTEGER
);

CREATE TABLE incorrectques (
    QId INTEGER
);

CREATE TABLE incorrectquesexam (
    QId INTEGER
);

CREATE TABLE Cust_Ques (
    Qid INTEGER,
    CatInd INTEGER,
    Slno INTEGER
);

CREATE TABLE Cust_examques (
    Slno INTEGER,
    Qid INTEGER,
    CatId INTEGER
);

CREATE TABLE ResultsBrief (
    [Index] INTEGER PRIMARY KEY,
    CandidateName TEXT,
    UserName TEXT,
    ExamName TEXT,
    ExDate DATETIME,
    ExTime DATETIME,
    Score INTEGER,
    PassScore INTEGER,
    MaxScore INTEGER,
    Percentage INTEGER,
    Result TEXT,
    FileName TEXT
);

CREATE TABLE Muser_ResultsBrief (
    [Index] INTEGER PRIMARY KEY,
    CandidateName TEXT,
    UserName TEXT,
    Email_id TEXT,
    ExamName TEXT,
    ExamNum TEXT,
    ExDate DATETIME,
    ExTime DATETIME,
    Score INTEGER,
    PassScore INTEGER,
    MaxScore INTEGER,
    Percentage INTEGER,
    Result TEXT,
    FileName TEXT
);

CREATE TABLE accpoint_wireless (
    wireless_conf TEXT,
    wireless_netmode TEXT,
    wireless_netname TEXT,
    wireless_channel TEXT,
    wireless_broadcast TEXT,
    wireless_secmode TEXT,
    wireless_macfilter TEXT,
    hostname TEXT,
    wireless_secpass TEXT,
    qid INTEGER,
    userstatus BOOLEAN DEFAULT 0
);

CREATE TABLE accpoint_macfilter (
    devname TEXT,
    clientmacaddr TEXT,
    permit TEXT,
    deny TEXT,
    qid INTEGER,
    userstatus BOOLEAN DEFAULT 0
);

-- Configuration rows -------------------------------------------------------------------------

INSERT INTO AdminConfig VALUES (1, 'Networking Fundamentals', 'NF-101', 'Practice', 1, 1, 1,
    2, 9, 90, 0, 50, 70, 1, 1, 1, 1, 70, 'admin');

INSERT INTO user_font VALUES (10);

-- Sample question bank: exam 1 = QId 1-9, exam 2 = QId 10-18 --------------------------------

INSERT INTO Categories VALUES (1, 'Network Basics');
INSERT INTO Categories VALUES (2, 'Protocols and Services');

INSERT INTO Questions VALUES (1, 1, 'Refer to the exhibit. Which device forwards packets between different IP networks?', 1, 'S', 'exhibit1.jpg',
    'A router works at Layer 3 and forwards packets between IP networks by their destination IP address. Hubs and repeaters work at Layer 1 and switches at Layer 2.');
INSERT INTO Questions VALUES (2, 2, 'Which two protocols work at the Transport layer of the OSI model? (Choose two.)', 1, 'M', 'NA',
    'TCP and UDP are Transport layer protocols. IP is a Network layer protocol, and ARP maps IP addresses to MAC addresses.');
INSERT INTO Questions VALUES (3, 1, 'Read the scenario of the small office network and answer the questions about it.', 2, 'TL', 'NA',
    'The router LAN interface 192.168.10.1 is the default gateway. A /24 network has 254 host addresses, and a single switch without VLANs forms one broadcast domain.');
INSERT INTO Questions VALUES (4, 2, 'Router R1: directly connected networks and a static route.', 2, 'SML', 'NA',
    'Packets for 172.16.0.0/16 follow the static route to next hop 10.2.2.2. The networks of the two interfaces, 10.1.1.0/24 and 10.2.2.0/24, are directly connected.');
INSERT INTO Questions VALUES (5, 1, 'On router R1, enter privileged EXEC mode and display a brief summary of the interface status.', 2, 'SIM', 'NA', 'NA');
INSERT INTO Questions VALUES (6, 1, 'Drag the correct device onto each placeholder in the diagram.', 2, 'DT1', 'NA',
    'The router connects the office LAN to the Internet, and the switch connects the PCs inside the LAN.');
INSERT INTO Questions VALUES (7, 2, 'Drag each protocol onto its default port.', 1, 'DT2', 'NA',
    'HTTP uses TCP port 80, HTTPS TCP port 443, SSH TCP port 22 and DNS port 53.');
INSERT INTO Questions VALUES (8, 1, 'Drag the OSI layers into the boxes in order, Layer 1 in the first box, Layer 2 in the second and Layer 3 in the third. One item is left over.', 2, 'DT3', 'NA',
    'The lowest OSI layers are Layer 1 Physical, Layer 2 Data Link and Layer 3 Network. Session is Layer 5.');
INSERT INTO Questions VALUES (9, 2, 'Which protocol assigns IP addresses to hosts automatically?', 1, 'S', 'NA',
    'DHCP leases IP addresses and other settings to hosts. DNS resolves names, ARP resolves MAC addresses and ICMP carries error and test messages.');
INSERT INTO Questions VALUES (10, 1, 'Which cable type is immune to electromagnetic interference?', 1, 'S', 'NA',
    'Fiber-optic cable carries light, so electrical interference does not affect it. Copper cables such as twisted pair and coaxial can pick up interference.');
INSERT INTO Questions VALUES (11, 2, 'Which two addresses are private IPv4 addresses? (Choose two.)', 1, 'M', 'NA',
    'The private IPv4 ranges are 10.0.0.0/8, 172.16.0.0/12 and 192.168.0.0/16, so 10.20.30.40 and 172.16.8.1 are private.');
INSERT INTO Questions VALUES (12, 2, 'Read the scenario about subnetting and answer the questions about it.', 2, 'TL', 'NA',
    'The mask 255.255.255.0 is /24, so 172.20.5.10 lies in subnet 172.20.5.0/24, whose hosts run from 172.20.5.1 to 172.20.5.254.');
INSERT INTO Questions VALUES (13, 1, 'Switch SW1 with two VLANs and a trunk port.', 2, 'SML', 'NA',
    'A broadcast stays inside its VLAN: it leaves on the other ports of VLAN 10 and on the trunk. SW1 has access ports in VLAN 10 and VLAN 20.');
INSERT INTO Questions VALUES (14, 2, 'On router R2, enter privileged EXEC mode and save the running configuration to the startup configuration.', 2, 'SIM', 'NA', 'NA');
INSERT INTO Questions VALUES (15, 2, 'Drag the correct protocol onto each placeholder in the diagram.', 2, 'DT1', 'NA',
    'DNS resolves host names to IP addresses, ARP resolves IP addresses to MAC addresses and DHCP assigns IP addresses.');
INSERT INTO Questions VALUES (16, 1, 'Drag each device onto the OSI layer at which it mainly works.', 1, 'DT2', 'NA',
    'A hub repeats bits (Layer 1), a switch forwards frames by MAC address (Layer 2) and a router forwards packets by IP address (Layer 3).');
INSERT INTO Questions VALUES (17, 2, 'Drag the four DHCP messages into the boxes in the order in which they are sent, the first message in the first box.', 2, 'DT3', 'NA',
    'A client gets an address in four steps: Discover, Offer, Request and Acknowledge.');
INSERT INTO Questions VALUES (18, 1, 'Which two statements describe a full-duplex Ethernet link? (Choose two.)', 1, 'M', 'NA',
    'On a full-duplex link both ends send and receive at the same time, so collisions cannot occur and CSMA/CD is switched off.');

-- S and M answers: [Index] is unique across the table, exactly one correct answer for S.
INSERT INTO Answers VALUES (1, 1, 'Hub', 0);
INSERT INTO Answers VALUES (1, 2, 'Switch', 0);
INSERT INTO Answers VALUES (1, 3, 'Router', 1);
INSERT INTO Answers VALUES (1, 4, 'Repeater', 0);
INSERT INTO Answers VALUES (2, 5, 'TCP', 1);
INSERT INTO Answers VALUES (2, 6, 'IP', 0);
INSERT INTO Answers VALUES (2, 7, 'UDP', 1);
INSERT INTO Answers VALUES (2, 8, 'ARP', 0);
INSERT INTO Answers VALUES (9, 9, 'DHCP', 1);
INSERT INTO Answers VALUES (9, 10, 'DNS', 0);
INSERT INTO Answers VALUES (9, 11, 'ARP', 0);
INSERT INTO Answers VALUES (9, 12, 'ICMP', 0);
INSERT INTO Answers VALUES (10, 13, 'Unshielded twisted pair', 0);
INSERT INTO Answers VALUES (10, 14, 'Coaxial', 0);
INSERT INTO Answers VALUES (10, 15, 'Fiber-optic', 1);
INSERT INTO Answers VALUES (10, 16, 'Shielded twisted pair', 0);
INSERT INTO Answers VALUES (11, 17, '10.20.30.40', 1);
INSERT INTO Answers VALUES (11, 18, '8.8.8.8', 0);
INSERT INTO Answers VALUES (11, 19, '172.16.8.1', 1);
INSERT INTO Answers VALUES (11, 20, '64.10.1.1', 0);
INSERT INTO Answers VALUES (18, 21, 'Both ends can send and receive at the same time.', 1);
INSERT INTO Answers VALUES (18, 22, 'Only one end can send at a time.', 0);
INSERT INTO Answers VALUES (18, 23, 'Collisions cannot occur on the link.', 1);
INSERT INTO Answers VALUES (18, 24, 'CSMA/CD must be active on both ends.', 0);

-- Testlets (TL): scenario, sub-question count, image in the program folder.
INSERT INTO Testlet_Scmqus VALUES (3, 'A small office has 20 PCs connected to one switch. The switch connects to a router whose LAN interface has the address 192.168.10.1. The router links the office to the Internet. The office uses the network 192.168.10.0/24.', 2, 'testlet1.jpg');
INSERT INTO Testlet_Scmqus VALUES (12, 'A company uses the network 172.20.0.0/16 and divides it into subnets with the mask 255.255.255.0. A web server in the data center has the address 172.20.5.10.', 3, 'testlet2.jpg');

INSERT INTO Testlet_ScsubQus VALUES (3, 'Which default gateway should the PCs use?', 'S', 1, 0);
INSERT INTO Testlet_ScsubQus VALUES (3, 'Which two statements about this network are correct? (Choose two.)', 'M', 2, 0);
INSERT INTO Testlet_ScsubQus VALUES (12, 'What is the prefix length of the mask 255.255.255.0?', 'S', 1, 0);
INSERT INTO Testlet_ScsubQus VALUES (12, 'Which subnet contains the web server?', 'S', 2, 0);
INSERT INTO Testlet_ScsubQus VALUES (12, 'Which two addresses are valid host addresses in the subnet of the web server? (Choose two.)', 'M', 3, 0);

INSERT INTO Testlet_ScAns VALUES (1, '192.168.10.255', 3, 1, 0, 0);
INSERT INTO Testlet_ScAns VALUES (2, '192.168.10.1', 3, 1, 1, 0);
INSERT INTO Testlet_ScAns VALUES (3, '255.255.255.0', 3, 1, 0, 0);
INSERT INTO Testlet_ScAns VALUES (1, 'All PCs are in the same broadcast domain.', 3, 2, 1, 0);
INSERT INTO Testlet_ScAns VALUES (2, 'The switch puts each PC in a different IP subnet.', 3, 2, 0, 0);
INSERT INTO Testlet_ScAns VALUES (3, 'The network has room for 254 host addresses.', 3, 2, 1, 0);
INSERT INTO Testlet_ScAns VALUES (1, '/16', 12, 1, 0, 0);
INSERT INTO Testlet_ScAns VALUES (2, '/24', 12, 1, 1, 0);
INSERT INTO Testlet_ScAns VALUES (3, '/32', 12, 1, 0, 0);
INSERT INTO Testlet_ScAns VALUES (1, '172.20.0.0/24', 12, 2, 0, 0);
INSERT INTO Testlet_ScAns VALUES (2, '172.20.10.0/24', 12, 2, 0, 0);
INSERT INTO Testlet_ScAns VALUES (3, '172.20.5.0/24', 12, 2, 1, 0);
INSERT INTO Testlet_ScAns VALUES (1, '172.20.5.1', 12, 3, 1, 0);
INSERT INTO Testlet_ScAns VALUES (2, '172.20.5.255', 12, 3, 0, 0);
INSERT INTO Testlet_ScAns VALUES (3, '172.20.6.1', 12, 3, 0, 0);
INSERT INTO Testlet_ScAns VALUES (4, '172.20.5.254', 12, 3, 1, 0);

-- Simlets (SML).
INSERT INTO Simlet_Mqus VALUES (4, 'Router R1 has interface GigabitEthernet0/0 with address 10.1.1.1/24 and interface GigabitEthernet0/1 with address 10.2.2.1/24. A static route sends traffic for 172.16.0.0/16 to next hop 10.2.2.2.', 'exhibit1.jpg', 2);
INSERT INTO Simlet_Mqus VALUES (13, 'Switch SW1 has VLAN 10 (Sales) on ports Fa0/1 to Fa0/12 and VLAN 20 (Support) on ports Fa0/13 to Fa0/24. Port Gi0/1 is an 802.1Q trunk to the router.', 'NA', 2);

INSERT INTO Simlet_SubQus VALUES (4, 1, 'Which next hop does R1 use for a packet to 172.16.5.9?', 'S', 0);
INSERT INTO Simlet_SubQus VALUES (4, 2, 'Which two networks are directly connected to R1? (Choose two.)', 'M', 0);
INSERT INTO Simlet_SubQus VALUES (13, 1, 'A PC on port Fa0/5 sends a broadcast frame. Where does SW1 forward it?', 'S', 0);
INSERT INTO Simlet_SubQus VALUES (13, 2, 'Which two VLANs have access ports on SW1? (Choose two.)', 'M', 0);

INSERT INTO Simlet_Ans VALUES (1, '10.1.1.1', 4, 1, 0, 0);
INSERT INTO Simlet_Ans VALUES (2, '10.2.2.2', 4, 1, 1, 0);
INSERT INTO Simlet_Ans VALUES (3, '172.16.0.1', 4, 1, 0, 0);
INSERT INTO Simlet_Ans VALUES (1, '10.1.1.0/24', 4, 2, 1, 0);
INSERT INTO Simlet_Ans VALUES (2, '172.16.0.0/16', 4, 2, 0, 0);
INSERT INTO Simlet_Ans VALUES (3, '10.2.2.0/24', 4, 2, 1, 0);
INSERT INTO Simlet_Ans VALUES (1, 'Out of every port of the switch', 13, 1, 0, 0);
INSERT INTO Simlet_Ans VALUES (2, 'Out of the other VLAN 10 ports and the trunk port', 13, 1, 1, 0);
INSERT INTO Simlet_Ans VALUES (3, 'Only out of the trunk port', 13, 1, 0, 0);
INSERT INTO Simlet_Ans VALUES (1, 'VLAN 10', 13, 2, 1, 0);
INSERT INTO Simlet_Ans VALUES (2, 'VLAN 20', 13, 2, 1, 0);
INSERT INTO Simlet_Ans VALUES (3, 'VLAN 30', 13, 2, 0, 0);

-- Simulator (SIM): a command counts as typed when a saved line reads DevName, CmdPmt, Command.
INSERT INTO Simulator_Confpath VALUES (5, 'On router R1, enter privileged EXEC mode and display a brief summary of the interface status.', 'exhibit1.jpg', 'NA');
INSERT INTO Simulator_Confpath VALUES (14, 'On router R2, enter privileged EXEC mode and save the running configuration to the startup configuration.', 'NA', 'NA');

INSERT INTO Simulator_commands VALUES (1, 5, 'enable', '>', 'R1', 'NA', '#', 'NA', 'NA', 'NA', 'NA', 0);
INSERT INTO Simulator_commands VALUES (2, 5, 'show ip interface brief', '#', 'R1', 'NA', '#', 'NA', 'NA', 'NA', 'NA', 0);
INSERT INTO Simulator_commands VALUES (3, 14, 'enable', '>', 'R2', 'NA', '#', 'NA', 'NA', 'NA', 'NA', 0);
INSERT INTO Simulator_commands VALUES (4, 14, 'copy running-config startup-config', '#', 'R2', 'NA', '#', 'NA', 'NA', 'NA', 'NA', 0);

-- Drag and drop onto an image (DT1): placeholder i is coordinates row i and AnsSrNo i. Its
-- correct option is that row itself (Dispcoranssrno = AnsSrNo). Rows with 0 are distractors.
INSERT INTO Type1ImagePath VALUES (6, 'Drag the correct device onto each placeholder. The left box marks the device that links the office LAN to the Internet, and the right box marks the device that connects the PCs inside the LAN.', 'dt1image1.jpg', 'exhibit1.jpg');
INSERT INTO Type1ImagePath VALUES (15, 'Drag the correct protocol onto each placeholder. The first box marks the protocol that resolves host names to IP addresses, the second the protocol that resolves IP addresses to MAC addresses and the third the protocol that assigns IP addresses.', 'dt1image2.jpg', 'NA');

INSERT INTO coordinates VALUES (6, 1, 'Label', 1, 130, 40, 120, 30);
INSERT INTO coordinates VALUES (6, 2, 'Label', 1, 130, 320, 120, 30);
INSERT INTO coordinates VALUES (15, 1, 'Label', 1, 60, 40, 120, 30);
INSERT INTO coordinates VALUES (15, 2, 'Label', 1, 60, 190, 120, 30);
INSERT INTO coordinates VALUES (15, 3, 'Label', 1, 60, 340, 120, 30);

INSERT INTO DragDropType1 VALUES (6, 1, 'Router', 0, 0, 1, 1);
INSERT INTO DragDropType1 VALUES (6, 2, 'Switch', 0, 0, 1, 2);
INSERT INTO DragDropType1 VALUES (6, 3, 'Hub', 0, 0, 1, 0);
INSERT INTO DragDropType1 VALUES (6, 4, 'Modem', 0, 0, 1, 0);
INSERT INTO DragDropType1 VALUES (15, 1, 'DNS', 0, 0, 1, 1);
INSERT INTO DragDropType1 VALUES (15, 2, 'ARP', 0, 0, 1, 2);
INSERT INTO DragDropType1 VALUES (15, 3, 'DHCP', 0, 0, 1, 3);
INSERT INTO DragDropType1 VALUES (15, 4, 'SNMP', 0, 0, 1, 0);
INSERT INTO DragDropType1 VALUES (15, 5, 'FTP', 0, 0, 1, 0);

-- Drag and drop matching (DT2): drag Question of row n onto the Answer of row n.
INSERT INTO DragNDrop VALUES (7, 1, 'HTTP', 'TCP port 80', 1, 0, 0, 1, 1);
INSERT INTO DragNDrop VALUES (7, 2, 'HTTPS', 'TCP port 443', 1, 0, 0, 1, 1);
INSERT INTO DragNDrop VALUES (7, 3, 'SSH', 'TCP port 22', 1, 0, 0, 1, 1);
INSERT INTO DragNDrop VALUES (7, 4, 'DNS', 'Port 53', 1, 0, 0, 1, 1);
INSERT INTO DragNDrop VALUES (16, 1, 'Hub', 'Layer 1 (Physical)', 1, 0, 0, 1, 1);
INSERT INTO DragNDrop VALUES (16, 2, 'Switch', 'Layer 2 (Data Link)', 1, 0, 0, 1, 1);
INSERT INTO DragNDrop VALUES (16, 3, 'Router', 'Layer 3 (Network)', 1, 0, 0, 1, 1);

-- Drag and drop ordering (DT3): Question rows are the items to drag. Box i is AnsInd i and
-- wants the text in Answer. Boxes come first. 'NA' marks a missing item or box.
INSERT INTO DragNDrop1 VALUES (8, 'Network', 'Physical', 1, NULL);
INSERT INTO DragNDrop1 VALUES (8, 'Physical', 'Data Link', 2, NULL);
INSERT INTO DragNDrop1 VALUES (8, 'Data Link', 'Network', 3, NULL);
INSERT INTO DragNDrop1 VALUES (8, 'Session', 'NA', 4, NULL);
INSERT INTO DragNDrop1 VALUES (17, 'Request', 'Discover', 1, NULL);
INSERT INTO DragNDrop1 VALUES (17, 'Acknowledge', 'Offer', 2, NULL);
INSERT INTO DragNDrop1 VALUES (17, 'Discover', 'Request', 3, NULL);
INSERT INTO DragNDrop1 VALUES (17, 'Offer', 'Acknowledge', 4, NULL);
