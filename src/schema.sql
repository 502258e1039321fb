-- The program's own database: the groups and the patients of each group.
-- 患者番号 is text, so that codes keep their leading zeros.
CREATE TABLE グループ (No integer, 名称 text);
CREATE TABLE グループ患者 (No integer, 患者番号 text, 順番 integer);
