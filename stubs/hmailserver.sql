-- Stand-in for the mail server's own database (hMailServer): only the two tables MailGuard reads,
-- hm_accounts (the senders) and hm_domains (the local domains MGCheck allows), with sample rows.
CREATE TABLE IF NOT EXISTS hm_accounts (accountaddress varchar(255) NOT NULL PRIMARY KEY) DEFAULT CHARSET=utf8;
CREATE TABLE IF NOT EXISTS hm_domains (domainname varchar(255) NOT NULL PRIMARY KEY) DEFAULT CHARSET=utf8;
INSERT IGNORE INTO hm_accounts VALUES ('alice@example.com'), ('bob@example.com'), ('carol@example.org');
INSERT IGNORE INTO hm_domains VALUES ('example.com'), ('example.org');
