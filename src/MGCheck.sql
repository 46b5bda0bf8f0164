-- MGCheck(FromEmail, Recipients): the recipients of a comma-separated list that FromEmail may not
-- mail, joined by ", "; '' when every one may be mailed. A recipient passes on an enabled rule of the
-- sender for the address itself, for '*@' and its domain, or for '*@*'; or, when the sender is in
-- mgallowlocaldomainstable, on a domain of hm_domains. Load it into the mail database:
--   mysql -u root hmailserver < MGCheck.sql
DROP FUNCTION IF EXISTS MGCheck;
DELIMITER $$
CREATE FUNCTION MGCheck(pFromEmail varchar(255), pRecipients text) RETURNS text
READS SQL DATA
BEGIN
  DECLARE vRest text DEFAULT IFNULL(pRecipients, '');
  DECLARE vTo varchar(255);
  DECLARE vRefused text DEFAULT '';
  WHILE vRest <> '' DO
    SET vTo = TRIM(SUBSTRING_INDEX(vRest, ',', 1));
    SET vRest = IF(LOCATE(',', vRest) > 0, SUBSTRING(vRest, LOCATE(',', vRest) + 1), '');
    IF vTo <> ''
       AND NOT EXISTS (SELECT 1 FROM mgrulestable WHERE FromEmail = pFromEmail AND Enabled = 'y'
                       AND ToEmail IN (vTo, CONCAT('*@', SUBSTRING_INDEX(vTo, '@', -1)), '*@*'))
       AND NOT (EXISTS (SELECT 1 FROM mgallowlocaldomainstable WHERE FromEmail = pFromEmail)
                AND EXISTS (SELECT 1 FROM hm_domains WHERE domainname = SUBSTRING_INDEX(vTo, '@', -1))) THEN
      SET vRefused = IF(vRefused = '', vTo, CONCAT(vRefused, ', ', vTo));
    END IF;
  END WHILE;
  RETURN vRefused;
END$$
DELIMITER ;
