-- Example masters for company 1 (README): stores, registers, departments, staff, tax, products, a customer.
INSERT INTO systm   VALUES (1, 0, 0);
INSERT INTO tenpomf VALUES (1, 1, '本店'), (1, 2, '駅前店');
INSERT INTO regmf   VALUES (1, 1, 1), (1, 1, 2), (1, 2, 1);
INSERT INTO bumonmf VALUES (1, 10, '食品', 1, 1), (1, 20, '雑貨', 1, 0);
INSERT INTO tantomf VALUES (1, 1, '山田太郎', 9, 0), (1, 2, '鈴木花子', 5, 1234);
INSERT INTO taxmf   VALUES (1, 1, 20191001, 8, 10);
INSERT INTO syohnmf (kaisya, tenpo, cd, name, dkin, dkins, ukin, ukins, bumon, uritax) VALUES
  (1, 0, 4901234567894, 'お茶 500ml', 80, 88, 100, 110, 10, 1),
  (1, 0, 4901234567900, 'ノート', 150, 165, 200, 220, 20, 1),
  (1, 1, 45123450, '店内パン', 50, 55, 120, 132, 10, 1);
INSERT INTO kmf     VALUES (1, 1001, 20001, '会員 一郎');
