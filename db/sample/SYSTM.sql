-- Company 1. URILOCK (sales lock date) is the last day of the previous month, so the open window
-- checked through SNAME 999/179 is the current month; HASU 0; URDENGYO 0 keeps 100 lines.
INSERT INTO SYSTM (KAISYA, URILOCK, HASU, URDENGYO)
  VALUES (1, TO_CHAR(LAST_DAY(ADD_MONTHS(SYSDATE, -1)), 'YYYYMMDD'), 0, 0);
