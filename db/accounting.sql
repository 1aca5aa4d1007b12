-- The accounting program's database that the link reads (AccountDatabaseOption.txt, Frm_main
-- ConnectAccountDB): only its chart of accounts, as Frm_setaccount and Frm_seekaccsubcode read it
-- (Accgroup: the account category that the callers pass in myFormParameterStrB).
CREATE TABLE IF NOT EXISTS Acccode (
  Acccode VARCHAR(30) NOT NULL PRIMARY KEY,
  Accdes VARCHAR(255) NOT NULL DEFAULT '',
  Accgroup VARCHAR(10) NOT NULL DEFAULT ''
) DEFAULT CHARSET=utf8mb4;
INSERT IGNORE INTO Acccode (Acccode, Accdes, Accgroup) VALUES
  ('1101-00', 'Cash', '1'), ('1104-00', 'Purchase tax', '1'), ('1105-00', 'Withholding tax receivable', '1'),
  ('2105-00', 'Sales tax', '2'), ('2106-00', 'Withholding tax payable', '2'),
  ('4101-00', 'Sales', '4'), ('4102-00', 'Sales returns', '4'), ('4103-00', 'Sales discounts', '4'),
  ('5101-00', 'Purchases', '5'), ('5102-00', 'Purchase returns', '5'), ('5103-00', 'Purchase discounts', '5');
