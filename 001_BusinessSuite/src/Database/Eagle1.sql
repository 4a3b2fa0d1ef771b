-- Business Suite database (Eagle1): the tables, views and fixed rows the program reads and writes.
-- Run top to bottom, batch by batch (a line holding only GO ends a batch), by clsEagle.執行SQL碼
-- on a new, empty database. It holds no sample rows.

-- ===== Core: version, options, translation, help, forms, users and rights, numbering, organization =====

-- ===== End of Core =====

-- ===== Master data: contacts, items, lookups, currencies =====

-- ===== End of Master data =====

-- ===== Purchasing and warehousing =====

-- ===== End of Purchasing and warehousing =====

-- ===== Sales: offers, customer orders, deliveries, invoices, product sale =====

-- ===== End of Sales =====

-- ===== Finance tools: transactions, remittance, instalments, vouchers, cheques =====

-- ===== End of Finance tools =====

-- ===== Views (after every table they read) =====

-- ===== End of Views =====
