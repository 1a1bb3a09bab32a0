-- Stand-in: sample rows for the staff and store masters, which other programs of the suite keep.
INSERT INTO tantomf (kaisya, cd, tanto_name, password, level) VALUES
    (1, 1, '山田 太郎', 0, 9),
    (1, 2, '佐藤 花子', 1234, 5),
    (1, 3, '鈴木 一郎', 0, 1);

INSERT INTO tenpomf (kaisya, cd, tenpo_name) VALUES
    (1, 1, '本店'),
    (1, 2, '駅前店'),
    (1, 3, '郊外店');
