CREATE TABLE DBInfo(Version INTEGER, ReleaseDate TEXT);
INSERT INTO DBInfo VALUES(3, '12/01/2026');
CREATE TABLE Assets(Asset TEXT, DataLoc TEXT, AppendPath TEXT, Mask TEXT, RegLoc TEXT, Note TEXT, CloudID TEXT, Classification TEXT);
INSERT INTO Assets VALUES
('Star Voyager', 'MyGames|Star Voyager\Saves', '', '*.*', '', 'Saves of every campaign.', '', 'Game'),
('Star Voyager (Config)', 'MyGames|Star Voyager', '', '*.ini', '', '', '', 'Game'),
('Lost Kingdom', 'ADR|Lost Kingdom', '', '*.sav,Profiles|*.tmp,Cache', 'HKEY_CURRENT_USER\Software\Lost Kingdom', 'The registry key holds the chosen hero.', '', 'Game'),
('Crystal Racer', 'HKEY|Crystal Racer\InstallPath', '\Saves', '*.*', '', 'Found through the registry.', '', 'Game'),
('Mountain Drive', 'ProgramFiles|Mountain Drive\Saves', '', '*.sav', '', '', '', 'Game'),
('Night Courier', 'SavedGames|Night Courier', '', '*.*', '', '', '', 'Game'),
('Frontier Farm', 'SteamCommon|Frontier Farm\save', '', '*.*', '', '', '', 'Game'),
('Frontier Farm (Replays)', 'SteamCommon|Frontier Farm\replays', '', '*.*', '', '', '', 'Game'),
('Quiet Harbor', 'AUP|Quiet Harbor\Saves', '', '*.*', '', '', '', 'Game'),
('Paper Fleet', 'MyDocs|Paper Fleet\Saves', '', '*.*', '', '', '', 'Game'),
('Paper Fleet (Settings)', 'UserProfile|.paperfleet', '', '*.cfg', '', 'Settings kept in the user folder.', '', 'Game'),
('Tide Editor', 'ADL|Tide Editor\Settings', '', '*.*', '', 'Editor preferences.', '', 'Application'),
('Shader Cache', 'shadercache', '', '*.*', '', '', '', 'Cache'),
('Skyline Cloud', '', '', '*.*', '', '', '440\remote', 'Cloud'),
('Puzzle Garden', 'ADR|Macromedia\Flash Player\#SharedObjects', 'puzzlegarden.example', '*.*', '', '', '', 'Flash');
