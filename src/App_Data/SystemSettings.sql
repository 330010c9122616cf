-- The settings table that the pages read at session start and the upgrade check writes to. One row:
-- the installed version and build, the rest empty.
CREATE TABLE SystemSettings (
    Version TEXT NOT NULL,
    BuildNo TEXT NOT NULL,
    NewVersionNo TEXT NOT NULL DEFAULT '',
    NewBuildNo TEXT NOT NULL DEFAULT '',
    LastUpdateCheck DATETIME,
    ProxyServer TEXT NOT NULL DEFAULT '',
    ProxyUserName TEXT NOT NULL DEFAULT '',
    ProxyPassword TEXT NOT NULL DEFAULT ''
);

INSERT INTO SystemSettings (Version, BuildNo) VALUES ('9.8', '9800');
