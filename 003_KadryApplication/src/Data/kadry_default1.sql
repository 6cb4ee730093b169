INSERT INTO settings (systemgodzinowy,notatnikautomat) VALUES (0,0)
GO
