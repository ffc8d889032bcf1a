Namespace BrateNo
Partial Public Class DatabaseVersion

#Region "SQL statements"

    ''' <summary>
    ''' Builds one SQL batch that inserts 251 rows into States, StateIDs 53 through 303, one INSERT
    ''' per row. It only builds text and never opens a connection or checks what the table already
    ''' holds. Running the batch against a table that already has any of these StateIDs will either
    ''' repeat them or fail, depending on how that table is keyed.
    ''' </summary>
    Private Function GetCountryInsertStatements() As String
      ' Statements are appended with no line break between them, so each one must keep its
      ' trailing semicolon. The returned string is several statements in a row and has to be run
      ' by something that accepts a multi-statement batch.
      Dim sb As New Text.StringBuilder

      ' Every row names the five columns and gives values in that same order: StateID,
      ' Abbreviation, Name, Entry, Code. Values are written as literals, so a new Name or Entry
      ' that contains an apostrophe must double it (''), or the string literal ends early and the
      ' statement breaks. Rows run in Abbreviation order, and StateID rises by exactly one per row
      ' (AA = 53, AB = 54, AC = 55).
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (53, 'AA', 'ALBANIA', 'ALBANIA', 120);")
      ' Alberta, British Columbia, Manitoba, New Brunswick, Newfoundland, Nova Scotia, Ontario,
      ' Quebec, Saskatchewan and Yukon take Codes 60 through 69 in that order (AB 60, BC 61 ... SS
      ' 68, YK 69). Prince Edward (737) and the Northwest Territory (688) fall outside that run.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (54, 'AB', 'ALBERTA', 'ALBERTA', 60);")
      ' Entry is usually Name cut to its first seven characters: 'ANTARCTICA' gives 'ANTARCT' and
      ' 'ARGENTINA' gives 'ARGENTI', while names of seven characters or fewer are kept whole.
      ' Several rows depart from this (SB, QB, UA, US and UR among them), so Entry cannot be
      ' rebuilt from Name by truncation.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (55, 'AC', 'ANTARCTICA', 'ANTARCT', 161);")
      ' Abbreviation cannot be derived from Name. ALGERIA is AD, ARMENIA is AE and AFGHANISTAN is
      ' AH, so any code that maps a Name to its Abbreviation has to read these rows instead of
      ' taking the first two letters of the Name.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (56, 'AD', 'ALGERIA', 'ALGERIA', 125);")
      ' SQL keywords are not case-sensitive, so the mixed-case Values used in every statement here
      ' is read the same as VALUES. Only text inside the quotes keeps its case, and every Name and
      ' Entry in this batch is in capitals, so a case-sensitive comparison against lower-case
      ' input matches none of these rows.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (57, 'AE', 'ARMENIA', 'ARMENIA', 162);")
      ' Codes under 100 form an unbroken run: every value from 52 through 92 appears on at least
      ' one row (AF 70, OI 71, SM 72 and so on up to JE 92), and 67, 69, 75 and 88 each appear
      ' twice. Outside that run, only PP and US (0), AT (3) and OT (37) are below 100.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (58, 'AF', 'AFRICA', 'AFRICA', 70);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (59, 'AG', 'ARGENTINA', 'ARGENTI', 150);")
      ' AFGHANISTAN, at eleven characters, loses four to become AFGHANI. Its Code 110 is the
      ' smallest three-digit Code in the batch, and no row uses any value from 93 through 109.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (60, 'AH', 'AFGHANISTAN', 'AFGHANI', 110);")
      ' Each statement stands alone in the batch. If one fails partway, for instance on a StateID
      ' already in the table, rows appended before it may already be stored unless the caller runs
      ' the whole string inside a single transaction.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (61, 'AI', 'ASIA', 'ASIA', 155);")
      ' Code does not rise with StateID or Abbreviation: AM's 772 falls between AI's 155 and AN's
      ' 164. Sorting by Code and sorting by StateID therefore give different orders, and neither
      ' order can be rebuilt from the other.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (62, 'AM', 'AMERICAN SAMOA', 'AMERICA', 772);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (63, 'AN', 'ANGOLA', 'ANGOLA', 164);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (64, 'AO', 'AZORES', 'AZORES', 81);")
      ' AUSTRIA is exactly seven characters and is kept whole, while AUSTRALIA two rows down is
      ' cut to AUSTRAL. The two Entries share only their first five characters, AUSTR, so a prefix
      ' search on those five letters returns both rows.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (65, 'AS', 'AUSTRIA', 'AUSTRIA', 165);")
      ' Name may hold periods, as here and in DAKOTA TERR., NETH. ANTILLES, PAN.CANAL ZONE and
      ' S.W. AFRICA, and a period needs no escaping inside a single-quoted SQL literal. AT's Code
      ' 3 is the smallest non-zero Code in the batch.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (66, 'AT', 'ARIZONA TERR.', 'ARIZONA', 3);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (67, 'AU', 'AUSTRALIA', 'AUSTRAL', 160);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (68, 'AV', 'ANTIGUA', 'ANTIGUA', 149);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (69, 'AW', 'ARUBA', 'ARUBA', 640);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (70, 'AX', 'ARABIA', 'ARABIA', 76);")
      ' Each statement supplies StateID itself instead of leaving it to the database, so the
      ' stored IDs are exactly the literals written here. BA gets 71 only because its literal says
      ' 71; moving this line elsewhere in the method would not change its ID.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (71, 'BA', 'BANGLADESH', 'BANGLAD', 182);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (72, 'BB', 'BARBADOS', 'BARBADO', 184);")
      ' The first seven characters of 'BRTSH COLUMBIA' are 'BRTSH C', but Entry is 'BR COLU'. The
      ' three Names that open with a shortened word, BRTSH COLUMBIA, CENTRL AMERICA and NRTHRN
      ' IRELAND, all carry a rewritten Entry ('BR COLU', 'CENT AM', 'NORTH I') rather than the
      ' seven-character cut.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (73, 'BC', 'BRTSH COLUMBIA', 'BR COLU', 61);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (74, 'BE', 'BELGIUM', 'BELGIUM', 190);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (75, 'BH', 'BAHRAIN', 'BAHRAIN', 181);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (76, 'BI', 'BAHAMAS', 'BAHAMAS', 180);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (77, 'BL', 'BELIZE', 'BELIZE', 227);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (78, 'BM', 'BERMUDA', 'BERMUDA', 195);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (79, 'BN', 'BRUNEI', 'BRUNEI', 221);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (80, 'BO', 'BOHEMIA', 'BOHEMIA', 206);")
      ' BR and GT share Code 75 under different Names.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (81, 'BR', 'BRITAIN', 'BRITAIN', 75);")
      ' This Entry is 12 characters and PE's is 11, both longer than the usual seven. Names here
      ' reach 14 characters (BRTSH COLUMBIA) and Abbreviations are always two, so the target
      ' columns must hold at least 2, 14 and 12 characters for every row here to insert.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (82, 'BS', 'BR VIRGIN', 'ISLS BR VIRG', 231);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (83, 'BT', 'BOTSWANA', 'BOTSWAN', 210);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (84, 'BU', 'BULGARIA', 'BULGARI', 245);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (85, 'BV', 'BOLIVIA', 'BOLIVIA', 205);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (86, 'BW', 'BURUNDI', 'BURUNDI', 252);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (87, 'BX', 'BAVARIA', 'BAVARIA', 185);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (88, 'BY', 'BURMA', 'BURMA', 250);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (89, 'BZ', 'BRAZIL', 'BRAZIL', 220);")
      ' CB (COLOMBIA, Entry COLOMBI, Code 285) and CL (COLUMBIA, Entry COLUMBI, Code 286) are
      ' separate rows whose Names differ by one letter. Each has its own Code and Entry, so
      ' neither duplicates the other and both are inserted.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (90, 'CB', 'COLOMBIA', 'COLOMBI', 285);")
      ' CC and CV carry the same Name, Entry and Code (CURACAO, 289), and only StateID and
      ' Abbreviation tell them apart. EA and EO (ESTONIA, 336) are identical in the same way. A
      ' lookup by Name, Entry or Code can therefore return two rows.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (91, 'CC', 'CURACAO', 'CURACAO', 289);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (92, 'CD', 'CHAD', 'CHAD', 274);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (93, 'CE', 'CENTRL AMERICA', 'CENT AM', 259);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (94, 'CF', 'CEYLON', 'CEYLON', 77);")
      ' Where the seventh character of Name is a space and Entry follows the cut, that space is
      ' dropped: 'CAYMAN ISLANDS' cut to seven is 'CAYMAN ' and Entry is 'CAYMAN'. CANARY ISLANDS,
      ' DAKOTA TERR., PUERTO RICO, SIERRA LEONE and VIRGIN ISLANDS do the same, and no Entry in
      ' this batch ends in a space.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (95, 'CG', 'CAYMAN ISLANDS', 'CAYMAN', 268);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (96, 'CH', 'CHINA', 'CHINA', 280);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (97, 'CI', 'CHILE', 'CHILE', 275);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (98, 'CJ', 'CONGO', 'CONGO', 290);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (99, 'CL', 'COLUMBIA', 'COLUMBI', 286);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (100, 'CM', 'CAMBODIA', 'CAMBODI', 255);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (101, 'CN', 'CANADA', 'CANADA', 55);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (102, 'CR', 'COSTA RICA', 'COSTA R', 295);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (103, 'CS', 'CANARY ISLANDS', 'CANARY', 258);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (104, 'CU', 'CUBA', 'CUBA', 56);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (105, 'CV', 'CURACAO', 'CURACAO', 289);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (106, 'CW', 'CANAL ZONE', 'CANAL Z', 87);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (107, 'CX', 'CAMEROON', 'CAMEROO', 257);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (108, 'CY', 'CYPRUS', 'CYPRUS', 305);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (109, 'CZ', 'CZECHOSLOVAKIA', 'CZECHOS', 310);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (110, 'DA', 'DUTCH ANTILLES', 'DUTCH A', 321);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (111, 'DJ', 'DJIBOUTI', 'DJIBOUT', 370);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (112, 'DN', 'DENMARK', 'DENMARK', 315);")
      ' DOMINICA has eight characters, so the cut would give 'DOMINIC', but Entry here is
      ' 'DOMINCA'. 'DOMINIC' is instead the Entry of DR on the next row, and the two rows end up
      ' with distinct Entries.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (113, 'DO', 'DOMINICA', 'DOMINCA', 88);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (114, 'DR', 'DOMINICAN RPBL', 'DOMINIC', 320);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (115, 'DT', 'DAKOTA TERR.', 'DAKOTA', 322);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (116, 'DU', 'DURANGO', 'DURANGO', 323);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (117, 'EA', 'ESTONIA', 'ESTONIA', 336);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (118, 'EC', 'ECUADOR', 'ECUADOR', 325);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (119, 'EG', 'EAST GERMANY', 'EAST GE', 328);")
      ' EASTERN HEMIS would cut to 'EASTERN', but Entry is 'E HEMIS', a single letter followed by
      ' HEMIS. Its Code 59 sits directly above WH's 58, both inside the run of Codes under 100.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (120, 'EH', 'EASTERN HEMIS', 'E HEMIS', 59);")
      ' ENGLAND (925) and EGYPT (922) carry Codes in the 900s, while the other E rows, apart from
      ' EH at 59, hold values from 325 to 336.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (121, 'EN', 'ENGLAND', 'ENGLAND', 925);")
      ' EO repeats EA exactly apart from StateID and Abbreviation.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (122, 'EO', 'ESTONIA', 'ESTONIA', 336);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (123, 'EP', 'EAST PRUSSIA', 'EAST PR', 329);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (124, 'ER', 'ERITREA', 'ERITREA', 334);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (125, 'ES', 'EL SALVADOR', 'EL SALV', 330);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (126, 'ET', 'ETHIOPIA', 'ETHIOPI', 335);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (127, 'EU', 'EUROPE', 'EUROPE', 333);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (128, 'EY', 'EGYPT', 'EGYPT', 922);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (129, 'FA', 'FALKLAND ISLS', 'FALKLAN', 337);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (130, 'FI', 'FIJI ISLANDS', 'FIJI IS', 338);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (131, 'FN', 'FINLAND', 'FINLAND', 340);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (132, 'FR', 'FRANCE', 'FRANCE', 350);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (133, 'GB', 'GAMBIA', 'GAMBIA', 389);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (134, 'GC', 'GREECE', 'GREECE', 400);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (135, 'GH', 'GHANA', 'GHANA', 396);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (136, 'GI', 'GIBRALTAR', 'GIBRALT', 398);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (137, 'GM', 'GUATEMALA', 'GUATEMA', 415);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (138, 'GN', 'GRENADA', 'GRENADA', 406);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (139, 'GP', 'GREENLAND', 'GREENLA', 405);")
      ' GERMANY (GR, 394), EAST GERMANY (EG, 328) and WEST GERMANY (WG, 74) are three separate
      ' rows with unrelated Codes, so a substring search for GERMANY on Name returns all three.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (140, 'GR', 'GERMANY', 'GERMANY', 394);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (141, 'GS', 'GAZA STRIP', 'GAZA ST', 393);")
      ' Code is not unique. GT shares 75 with BR, SV shares 480 with IT, SB shares 275 with CI, SE
      ' shares 330 with ES, and WE shares 88 with DO. StateID and Abbreviation are distinct on
      ' every row here, while Code is a value several rows may hold.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (142, 'GT', 'GREAT BRITAIN', 'GREAT B', 75);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (143, 'GU', 'GUAM', 'GUAM', 54);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (144, 'GY', 'GUYANA', 'GUYANA', 418);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (145, 'HA', 'HAITI', 'HAITI', 420);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (146, 'HK', 'HONG KONG', 'HONG KO', 435);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (147, 'HN', 'HONDURAS', 'HONDURA', 430);")
      ' HOLLAND (630) and NETHERLANDS (NL, 631) are separate rows with adjacent Codes. DUTCH
      ' ANTILLES (DA) and NETH. ANTILLES (NA) are also separate rows, with Codes 321 and 672.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (148, 'HO', 'HOLLAND', 'HOLLAND', 630);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (149, 'HU', 'HUNGARY', 'HUNGARY', 445);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (150, 'IC', 'ICELAND', 'ICELAND', 450);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (151, 'IE', 'IRELAND', 'IRELAND', 470);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (152, 'II', 'INDIA', 'INDIA', 455);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (153, 'IM', 'ISLE OF MAN', 'ISLE OF', 452);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (154, 'IO', 'INDONESIA', 'INDONES', 458);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (155, 'IQ', 'IRAQ', 'IRAQ', 465);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (156, 'IR', 'IRAN', 'IRAN', 460);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (157, 'IS', 'ISRAEL', 'ISRAEL', 475);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (158, 'IT', 'ITALY', 'ITALY', 480);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (159, 'IV', 'IVORY COAST', 'IVORY C', 481);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (160, 'JA', 'JAMAICA', 'JAMAICA', 487);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (161, 'JD', 'JORDAN', 'JORDAN', 500);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (162, 'JE', 'JERUSALEM', 'JERUSAL', 92);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (163, 'JP', 'JAPAN', 'JAPAN', 490);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (164, 'KN', 'KENYA', 'KENYA', 505);")
      ' KOREA (KR, 515), NORTH KOREA (NK, 682) and SOUTH KOREA (SK, 90) are three rows. NK and SK
      ' both use a single letter plus KOREA as Entry ('N KOREA', 'S KOREA') instead of the cuts
      ' 'NORTH K' and 'SOUTH K'.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (165, 'KR', 'KOREA', 'KOREA', 515);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (166, 'KU', 'KUWAIT', 'KUWAIT', 520);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (167, 'LB', 'LIBYA', 'LIBYA', 550);")
      ' The cut counts characters only and can stop mid-word: LIECHTENSTEIN becomes LIECHTE,
      ' CZECHOSLOVAKIA becomes CZECHOS and HONDURAS becomes HONDURA.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (168, 'LC', 'LIECHTENSTEIN', 'LIECHTE', 552);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (169, 'LE', 'LEBANON', 'LEBANON', 540);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (170, 'LI', 'LIBERIA', 'LIBERIA', 545);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (171, 'LS', 'LAOS', 'LAOS', 530);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (172, 'LT', 'LITHUANIA', 'LITHUAN', 84);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (173, 'LV', 'LATVIA', 'LATVIA', 82);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (174, 'LX', 'LUXEMBOURG', 'LUXEMBO', 570);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (175, 'LZ', 'LATERZIA QUALI', 'LATERZI', 532);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (176, 'MB', 'MANITOBA', 'MANITOB', 62);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (177, 'MC', 'MICRONESIA', 'MICRONE', 594);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (178, 'MF', 'MARTINIQUE', 'MARTINI', 591);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (179, 'MG', 'MADAGASCAR', 'MADAGAS', 578);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (180, 'MJ', 'MONTSERRAT', 'MONTSER', 609);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (181, 'MK', 'MONACO', 'MONACO', 596);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (182, 'ML', 'MALAYSIA', 'MALAYSI', 580);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (183, 'MM', 'MARSHALL ISLS', 'MARSHAL', 593);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (184, 'MP', 'MACAU', 'MACAU', 980);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (185, 'MQ', 'MOZAMBIQUE', 'MOZAMBI', 615);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (186, 'MR', 'MOROCCO', 'MOROCCO', 610);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (187, 'MU', 'MAURITIUS', 'MAURITI', 592);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (188, 'MV', 'MADEIRA', 'MADERIA', 579);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (189, 'MW', 'MALAWI', 'MALAWI', 576);")
      ' Each StateID equals 53 plus the row's zero-based position in this method. MEXICO is the
      ' 138th row, position 137, so its StateID is 53 + 137 = 190.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (190, 'MX', 'MEXICO', 'MEXICO', 57);")
      ' MY repeats MG's Name and Code 578 but has Entry 'MADAYAS', so the two rows differ only in
      ' Entry, Abbreviation and StateID.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (191, 'MY', 'MADAGASCAR', 'MADAYAS', 578);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (192, 'MZ', 'MALTA', 'MALTA', 590);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (193, 'NA', 'NETH. ANTILLES', 'NETH. A', 672);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (194, 'NB', 'NEW BRUNSWICK', 'NEW BRU', 63);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (195, 'NF', 'NEWFOUNDLAND', 'NEWFOUN', 64);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (196, 'NG', 'NIGERIA', 'NIGERIA', 670);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (197, 'NI', 'NICARAGUA', 'NICARAG', 665);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (198, 'NK', 'NORTH KOREA', 'N KOREA', 682);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (199, 'NL', 'NETHERLANDS', 'NETHERL', 631);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (200, 'NN', 'NRTHRN IRELAND', 'NORTH I', 683);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (201, 'NO', 'NORTH VIETNAM', 'NORTH V', 684);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (202, 'NP', 'NEPAL', 'NEPAL', 625);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (203, 'NQ', 'NEW HEBRIDES', 'NEW HEB', 651);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (204, 'NR', 'NORWAY', 'NORWAY', 685);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (205, 'NS', 'NOVA SCOTIA', 'NOVA SC', 65);")
      ' NIGER (NT, 666) and NIGERIA (NG, 670) are separate rows. 'NIGER' is a prefix of 'NIGERIA'
      ' in both Name and Entry, so a prefix match for NIGER on either column returns both.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (206, 'NT', 'NIGER', 'NIGER', 666);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (207, 'NU', 'NEW GUINEA', 'NEW GUI', 634);")
      ' Like OT's 'OK TERR', this Entry is a short form plus TERR rather than the cut 'NORTHWE'.
      ' The other territory Names, ARIZONA TERR., DAKOTA TERR., YUKON TERRITOR and TRUST TERRITOR,
      ' do follow the seven-character cut.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (208, 'NW', 'NORTHWEST TERR', 'NW TERR', 688);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (209, 'NX', 'NEW CALEDONIA', 'NEW CAL', 632);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (210, 'NZ', 'NEW ZEALAND', 'NEW ZEA', 660);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (211, 'OI', 'OKINAWA', 'OKINAWA', 71);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (212, 'OM', 'OMAN', 'OMAN', 888);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (213, 'ON', 'ONTARIO', 'ONTARIO', 66);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (214, 'OT', 'OKLAHOMA TERR', 'OK TERR', 37);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (215, 'PC', 'PERSIA', 'PERSIA', 89);")
      ' The Name 'PR EDWARD' has nine characters and its Entry has eleven. PE and BS (9 against
      ' 12) are the only rows in this batch whose Entry is longer than their Name.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (216, 'PE', 'PR EDWARD', 'ISLD PRINCE', 737);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (217, 'PG', 'PORTUGAL', 'PORTUGA', 735);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (218, 'PH', 'PHILIPPINES', 'PHILIPP', 725);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (219, 'PI', 'PALAU', 'PALAU', 83);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (220, 'PK', 'PAKISTAN', 'PAKISTA', 700);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (221, 'PL', 'PALESTINE', 'PALESTI', 78);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (222, 'PN', 'PANAMA', 'PANAMA', 710);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (223, 'PO', 'POLAND', 'POLAND', 730);")
      ' PP and US both carry Code 0, so Code 0 matches two rows.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (224, 'PP', 'PAGO PAGO', 'PAGO PA', 0);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (225, 'PQ', 'QUEBEC', 'QUEBEC', 67);")
      ' PUERTO RICO's 52 is the bottom of the unbroken run of Codes under 100. VI (53), GU (54),
      ' CN (55), CU (56), MX (57), WH (58) and EH (59) fill every value between it and Alberta's
      ' 60.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (226, 'PR', 'PUERTO RICO', 'PUERTO', 52);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (227, 'PS', 'PRUSSIA', 'PRUSSIA', 736);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (228, 'PU', 'PERU', 'PERU', 720);")
      ' NEW GUINEA (NU, 634) and PAPUA NEW GUIN (PW, 712) are separate rows, and a substring
      ' search for NEW GUIN on Name returns both.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (229, 'PW', 'PAPUA NEW GUIN', 'PAPUA N', 712);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (230, 'PY', 'PARAGUAY', 'PARAGUA', 715);")
      ' PAN.CANAL ZONE (711) and CANAL ZONE (CW, 87) are separate rows. The period here is
      ' followed by no space, so the seven-character cut is 'PAN.CAN'.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (231, 'PZ', 'PAN.CANAL ZONE', 'PAN.CAN', 711);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (232, 'QA', 'QATAR', 'QATAR', 747);")
      ' QB repeats PQ's Name and Code 67 but with the three-character Entry 'QUE'. Both rows are
      ' inserted, so either abbreviation leads to the same Name and Code.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (233, 'QB', 'QUEBEC', 'QUE', 67);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (234, 'RE', 'REUNION ISLAND', 'REUNION', 750);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (235, 'RH', 'RHODESIA', 'RHODESI', 818);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (236, 'RO', 'ROMANIA', 'ROMANIA', 755);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (237, 'RS', 'RUSSIA', 'RUSSIA', 825);")
      ' RU and RO share Code 755 under different Names.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (238, 'RU', 'RUMANIA', 'RUMANIA', 755);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (239, 'RW', 'RWANDA', 'RWANDA', 758);")
      ' SAUDI ARABIA and ARABIA (AX, 76) are separate rows. A substring search for ARABIA on Name
      ' returns both, while their Entries, 'SAUDI A' and 'ARABIA', do not overlap.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (240, 'SA', 'SAUDI ARABIA', 'SAUDI A', 785);")
      ' SB's Name is CHILE, the same as CI with the same Code 275, while its Entry is 'SANTIAG'. A
      ' search on Name 'CHILE' finds both rows.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (241, 'SB', 'CHILE', 'SANTIAG', 275);")
      ' SE shares Code 330 with ES even though the Names differ.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (242, 'SE', 'SAN SALVADOR', 'SAN SAL', 330);")
      ' The plain cut would give 'SOUTH A' for both SOUTH AFRICA and SOUTH AMERICA (SO). Only SO
      ' holds that Entry; SF's is 'S AFRIC', so the two rows keep different Entries.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (243, 'SF', 'SOUTH AFRICA', 'S AFRIC', 801);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (244, 'SG', 'SEYCHELLES', 'SEYCHEL', 788);")
      ' VIETNAM (VN, 945), NORTH VIETNAM (NO, 684) and SOUTH VIETNAM (SH, 804) are three rows with
      ' three different Codes, and a substring search for VIETNAM on Name returns all of them.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (245, 'SH', 'SOUTH VIETNAM', 'SOUTH V', 804);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (246, 'SI', 'SINGAPORE', 'SINGAPO', 795);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (247, 'SJ', 'SIERRA LEONE', 'SIERRA', 790);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (248, 'SK', 'SOUTH KOREA', 'S KOREA', 90);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (249, 'SL', 'SWITZERLAND', 'SWITZER', 855);")
      ' SAMOA (SM, 72), AMERICAN SAMOA (AM, 772) and WESTERN SAMOA (WS, 872) all contain SAMOA in
      ' Name, so a substring search returns three rows. Only SM has 'SAMOA' as its Entry; the
      ' other two are cut to 'AMERICA' and 'WESTERN'.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (250, 'SM', 'SAMOA', 'SAMOA', 72);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (251, 'SN', 'SUDAN', 'SUDAN', 835);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (252, 'SO', 'SOUTH AMERICA', 'SOUTH A', 805);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (253, 'SP', 'SPAIN', 'SPAIN', 830);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (254, 'SQ', 'SOMALIA', 'SOMALIA', 800);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (255, 'SR', 'SRI LANKA', 'SRI LAN', 272);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (256, 'SS', 'SASKATCHEWAN', 'SASKATC', 68);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (257, 'ST', 'SCOTLAND', 'SCOTLAN', 73);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (258, 'SU', 'SURINAM', 'SURINAM', 840);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (259, 'SV', 'SICILY', 'SICILY', 480);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (260, 'SW', 'SWEDEN', 'SWEDEN', 850);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (261, 'SX', 'SAIPAN', 'SAIPAN', 946);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (262, 'SY', 'SYRIA', 'SYRIA', 858);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (263, 'SZ', 'SWAZILAND', 'SWAZILA', 847);")
      ' S1 is the only Abbreviation containing a digit. It sits after SZ and before TA, not where
      ' an ordinal sort would put it ('1' comes before 'A', so ahead of SA). StateID order and a
      ' sorted Abbreviation order therefore disagree at this row.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (264, 'S1', 'S.W. AFRICA', 'SW AFRI', 821);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (265, 'TA', 'TANZANIA', 'TANZANI', 865);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (266, 'TB', 'TIBET', 'TIBET', 876);")
      ' The ampersand sits inside a quoted literal, where SQL treats it as an ordinary character.
      ' The seven-character cut ends on it, giving 'TURKS &'.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (267, 'TC', 'TURKS & CAICOS', 'TURKS &', 885);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (268, 'TD', 'TRINIDAD', 'TRINIDA', 887);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (269, 'TH', 'THAILAND', 'THAILAN', 875);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (270, 'TI', 'TAHITI', 'TAHITI', 367);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (271, 'TO', 'TONGA', 'TONGA', 886);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (272, 'TP', 'TRIPOLI', 'TRIPOLI', 79);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (273, 'TS', 'TUNISIA', 'TUNISIA', 890);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (274, 'TT', 'TRUST TERRITOR', 'TRUST T', 907);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (275, 'TU', 'TURKEY', 'TURKEY', 905);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (276, 'TW', 'TAIWAN', 'TAIWAN', 281);")
      ' UA, UR and US hold Entries made of dotted initials, 'U.E.A.', 'U.S.S.R' and 'U.S.A.', of
      ' lengths 6, 7 and 6. All three stay within seven characters.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (277, 'UA', 'UNTD ARAB EMIR', 'U.E.A.', 931);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (278, 'UE', 'UKRAINE', 'UKRAINE', 85);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (279, 'UG', 'UGANDA', 'UGANDA', 910);")
      ' 'UNITED KINGDOM' would cut to 'UNITED ' with a trailing space; Entry is 'UN KING' instead.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (280, 'UK', 'UNITED KINGDOM', 'UN KING', 933);")
      ' UNKNOWN is the only row with Code 999, the highest Code in the list.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (281, 'UN', 'UNKNOWN', 'UNKNOWN', 999);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (282, 'UR', 'SOVIET UNION', 'U.S.S.R', 86);")
      ' Code 0 is written as the number 0, not NULL, so US and PP store a real zero. A filter on
      ' Code IS NULL skips both rows, while Code = 0 matches both.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (283, 'US', 'UNITED STATES', 'U.S.A.', 0);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (284, 'UY', 'URUGUAY', 'URUGUAY', 930);")
      ' VIRGIN ISLANDS (53) and BR VIRGIN (BS, 231) both contain VIRGIN in Name and in Entry
      ' ('VIRGIN', 'ISLS BR VIRG'), so a substring search on either column returns both rows.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (285, 'VI', 'VIRGIN ISLANDS', 'VIRGIN', 53);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (286, 'VN', 'VIETNAM', 'VIETNAM', 945);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (287, 'VZ', 'VENEZUELA', 'VENEZUE', 940);")
      ' WE, WF, WG and WH replace WEST or WESTERN with a single W in Entry ('W INDIE', 'W AFRIC',
      ' 'W GERMA', 'W HEMIS'). WP and WS keep the plain cut ('WEST PR', 'WESTERN').
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (288, 'WE', 'WEST INDIES', 'W INDIE', 88);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (289, 'WF', 'WEST AFRICA', 'W AFRIC', 91);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (290, 'WG', 'WEST GERMANY', 'W GERMA', 74);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (291, 'WH', 'WESTERN HEMIS', 'W HEMIS', 58);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (292, 'WL', 'WALES', 'WALES', 80);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (293, 'WP', 'WEST PRUSSIA', 'WEST PR', 948);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (294, 'WS', 'WESTERN SAMOA', 'WESTERN', 872);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (295, 'YE', 'YEMEN', 'YEMEN', 965);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (296, 'YK', 'YUKON', 'YUKON', 69);")
      ' YK and YT both carry Code 69 with different Names and Entries.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (297, 'YT', 'YUKON TERRITOR', 'YUKON T', 69);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (298, 'YU', 'YUGOSLAVIA', 'YUGOSLA', 970);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (299, 'ZA', 'ZAIRE', 'ZAIRE', 291);")
      ' ZB is the first of the two ZANZIBAR rows, and ZN repeats it three rows later, after ZI and
      ' ZM. A lookup by Name, Entry or Code 991 returns both.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (300, 'ZB', 'ZANZIBAR', 'ZANZIBA', 991);")
      ' ZIMBABWE's 994 is the largest Code below UNKNOWN's 999. The other Z rows hold 991, 990 and
      ' 991, with ZA the exception at 291.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (301, 'ZI', 'ZIMBABWE', 'ZIMBABW', 994);")
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (302, 'ZM', 'ZAMBIA', 'ZAMBIA', 990);")
      ' ZN repeats ZB (ZANZIBAR, ZANZIBA, 991) apart from StateID and Abbreviation. This is the
      ' last row, so the next unused StateID after this block is 304. StateIDs are literals, so
      ' inserting a line in the middle renumbers nothing, but the new row must not reuse any ID
      ' from 53 to 303.
      sb.Append("INSERT INTO States (StateID, Abbreviation, Name, Entry, Code) Values (303, 'ZN', 'ZANZIBAR', 'ZANZIBA', 991);")

      ' Every append is unconditional, so each call returns the same complete batch of 251
      ' statements ending in a semicolon.
      Return sb.ToString()

    End Function

#End Region

  End Class
End Namespace
