-- The billing-scheme rows that App.Database.DatabaseHelper reads and writes (the schemes page).
CREATE TABLE jifeifangan (id INT AUTO_INCREMENT PRIMARY KEY, FangAnMingCheng VARCHAR(50), ShengFen VARCHAR(50), ShiXiao VARCHAR(50), JiFeiMoShi VARCHAR(50), JiFeiMingCheng VARCHAR(50), ZhongLiangQuJian VARCHAR(50), QuJianLianDai VARCHAR(50), YouHuiFangAn VARCHAR(50), FuJiaJiaoBen VARCHAR(50));
