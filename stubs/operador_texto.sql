-- Sustituto del operador + de T-SQL para concatenar texto, que PostgreSQL no tiene.
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
