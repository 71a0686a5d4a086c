-- Tables RaldaNor reads and writes, in the column order the code reads them by position.
CREATE TABLE bacias (baciaid integer PRIMARY KEY, nomebacia text, url text);
CREATE TABLE tipoestacao (tipoestaçãoid integer PRIMARY KEY, nometipoestacao text);
CREATE TABLE estacao (myid serial PRIMARY KEY, estaçãoid text, htmlid integer, url text, infourl text,
    nome text, tipoestacao integer, bacia integer, pontos text);
CREATE TABLE parametro (id serial PRIMARY KEY, nomeparametro text, tipoparametro text, estacao integer,
    datainicio timestamp, datafim timestamp, unidades text, url text, nvalores integer);
CREATE TABLE values (parametro integer, data timestamp, value double precision, operator text);
-- Station positions are kept as text, "SRID=-1;POINT(x y)", under the name the code writes them with.
CREATE FUNCTION GeometryFromText(wkt text, srid integer) RETURNS text
    AS $$ SELECT 'SRID=' || srid || ';' || wkt $$ LANGUAGE sql IMMUTABLE;
