-- The MariaDB schema shared by 001_ObdaBex and 002_SolveBex (database type 2).
-- Each part keeps its tables in its own section below.

-- part: start
-- end: start

-- part: codes
-- end: codes

-- part: people
-- end: people

-- part: items
-- end: items

-- part: purchasing
-- end: purchasing

-- part: sales
-- end: sales

-- part: stock
-- end: stock

-- part: repstock
-- end: repstock

-- part: repsales
-- end: repsales

-- part: settings
-- end: settings

-- part: obda-start
-- end: obda-start

-- part: payment
-- end: payment

-- part: lookups
-- end: lookups
